''' <summary>
''' The materials and section the moment-curvature and resistance module tests share: f'c 30 MPa on
''' the Hognestad curve as the concrete dialog builds it (eo 0.002, e85 0.0035, f't 3 MPa,
''' Ec = 4500√f'c), elastic-perfectly-plastic steel (fy 400 MPa, Es 200 GPa), 300 x 500 mm.
''' </summary>
Public Module TestMaterials
    Function Materials() As clsMaterials
        Dim m As New clsMaterials
        Dim c(15, 2) As Double
        c(0, 0) = -3 / (4500 * Math.Sqrt(30)) : c(0, 1) = -3
        For i As Integer = 0 To 10
            c(i + 1, 0) = 0.0002 * i
            c(i + 1, 1) = 30 * (2 * 0.1 * i - (0.1 * i) ^ 2)
        Next
        c(12, 0) = 0.0035 : c(12, 1) = 25.5
        c(13, 0) = 0.01 : c(13, 1) = 6
        c(14, 0) = 0.082 : c(14, 1) = 6
        m.UnconfinedConcrete.ssConcrete = c
        m.TensionSteel.ssSteel = New Double(,) {{0, 0}, {0.002, 400}, {0.1, 400}, {0, 0}}
        m.CompressionSteel.ssSteel = m.TensionSteel.ssSteel
        Return m
    End Function

    Function Rectangle() As clsSection
        Dim s As New clsSection
        s.SectionType = 2
        s.RectangularXS.UnconfinedWidth = 300
        s.RectangularXS.UnconfinedDepth = 500
        Return s
    End Function
End Module
