''' <summary>
''' Returns Math.Log(x) divided by Math.Log of the constant 2.718282.
''' </summary>
Module modMath

    'natural logarithm
    Public Function NaturalLog(ByVal x As Double) As Double
        Return Math.Log(x) / Math.Log(2.718282)
    End Function

End Module
