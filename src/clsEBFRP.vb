<Serializable()> Public Class clsEBFRP
    Private FRP_DATA As ArrayList = New ArrayList 'value (y centroid from xs top edge till centroid frp strip), ddn frp width, ddn frp strip width, and distance from previous solid concrete 

    ''' <summary>
    ''' The drawing code reads index 0 as the strip centre above the section centre, index 1 as
    ''' strip height and index 2 as strip width.
    ''' </summary>
    Public Property EBFRP() As ArrayList
        Get
            Return FRP_DATA
        End Get
        Set(ByVal value As ArrayList)
            FRP_DATA = value
        End Set
    End Property
End Class
