''' <summary>
''' One increment of the compression membrane (arching) analysis.
''' </summary>
Public Class clsArchingPoint
    Public dmid, Pflex, kLM, Δps, θend, Δld, x1, Δl, εb, Farch, Fsup, xarch, ld, March, Parch, Ptotal As Double
End Class
