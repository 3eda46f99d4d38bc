''' <summary>
''' Lets the binary formatter build only the types that the program's saved files hold: the
''' program's own classes, and the framework's numbers, text, dates, arrays and lists of them.
''' Reading a file from disk with any other type in it stops with a SerializationException before
''' that type is built.
''' </summary>
Public Class clsSavedFileBinder
    Inherits Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim savedType As Type = Type.GetType(typeName & ", " & assemblyName)
        If savedType Is Nothing OrElse Not IsSavedType(savedType) Then
            Throw New Runtime.Serialization.SerializationException("The file holds a type that the program does not save: " & typeName)
        End If
        Return savedType
    End Function

    Private Shared Function IsSavedType(ByVal savedType As Type) As Boolean
        If savedType.IsArray Then Return IsSavedType(savedType.GetElementType())
        If savedType.IsGenericType Then
            Return savedType.GetGenericTypeDefinition() Is GetType(List(Of )) AndAlso savedType.GetGenericArguments().All(AddressOf IsSavedType)
        End If
        ' The event that clsSDOF declares is saved as an empty field of its delegate type.
        Return savedType.Assembly Is GetType(clsSavedFileBinder).Assembly OrElse savedType.IsPrimitive OrElse savedType.IsEnum OrElse _
            savedType Is GetType(String) OrElse savedType Is GetType(Decimal) OrElse savedType Is GetType(Date) OrElse _
            savedType Is GetType(ArrayList) OrElse savedType Is GetType(ComponentModel.PropertyChangedEventHandler)
    End Function
End Class
