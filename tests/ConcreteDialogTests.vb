''' <summary>
''' Checks the confined-concrete stress–strain dialog and the line-reinforcement dialog. The curve
''' tests build a clsMaterials through Materials, run frmConfinedConcreteSS.getConcreteSS, and
''' compare chosen rows of the returned strain/stress table with values worked out by hand. A third
''' test gives only unconfined concrete and checks that the dialog starts from it. The line test
''' drives frmAddLineReinf modally with two WinForms timers, one that fills in the bar count and
''' presses OK and one that closes every other open form, and then reads the dialog's result.
''' </summary>
Public Class ConcreteDialogTests
    ''' <summary>
    ''' Only type, strengths, strains and fle vary. Both DIF factors are 1, so stresses are not
    ''' scaled; the third test shows a DIF of 1.2 multiplying the peak. k1 5, p 0.02, k2 0.5 and fyt
    ''' 1000 are the constants the hand-worked numbers in the tests use.
    ''' </summary>
    Private Function Materials(type As Integer, fco As Double, eo As Double, e085 As Double, ft As Double, fle As Double) As clsMaterials
        Dim m As New clsMaterials
        m.ConfinedConcrete = New clsMaterials.clsConfinedConcreteProperties With {.concrete_type = type, .ConcreteDensity = 2400,
            .Fco = fco, .eo = eo, .e85 = e085, .Ft = ft, .confinedDIF_Fc = 1, .confinedDIF_ft = 1, .k1 = 5, .fle = fle, .p = 0.02,
            .k2 = 0.5, .fyt = 1000}
        Return m
    End Function

    <Fact>
    Public Sub NormalStrengthConfinedCurve()
        ' f'cc = 40 + 5 x 2 = 50, K = 0.25, e1 = 0.002 x (1 + 5K) = 0.0045,
        ' e85 = 260 x 0.02 x 0.0045 + 0.0038 = 0.0272.
        Dim ss(,) As Double = New frmConfinedConcreteSS(Materials(1, 40, 0.002, 0.0038, 3.8, 2)).getConcreteSS()
        ' The curve has 16 points, in rows 0 to 15. Column 0 is strain and column 1 is stress,
        ' with tension negative.
        Assert.Equal(15, ss.GetUpperBound(0))
        ' Tension: -3.8 / (4500 x sqrt(50)).
        Assert.Equal(-0.000119422, ss(0, 0), 9)
        Assert.Equal(-3.8, ss(0, 1), 9)
        ' Half of e1: 50 x 0.75^(1 / 1.5) = 41.2741.
        Assert.Equal(0.00225, ss(6, 0), 9)
        Assert.Equal(41.2741, ss(6, 1), 4)
        Assert.Equal(0.0045, ss(11, 0), 9)
        Assert.Equal(50, ss(11, 1), 9)
        Assert.Equal(0.0272, ss(12, 0), 9)
        Assert.Equal(42.5, ss(12, 1), 9)
        ' 0.2f'cc on the same line: 0.0045 + 16 / 3 x 0.0227.
        Assert.Equal(0.125567, ss(13, 0), 6)
        Assert.Equal(10, ss(13, 1), 9)
        ' The last point brings the stress down to zero.
        Assert.Equal(0, ss(15, 1))
    End Sub

    <Fact>
    Public Sub HighStrengthConfinedCurve()
        ' f'cc = 80 + 5 x 4 = 100, K = 0.25, k3 = 40 / 80 = 0.5, e1 = 0.0024 x 1.625 = 0.0039;
        ' k4 = 1000 / 500 = 2: e85 = 260 x 0.5 x 0.02 x 0.0039 x (1 + 0.5 x 0.5) + 0.004 = 0.016675.
        Dim ss(,) As Double = New frmConfinedConcreteSS(Materials(2, 80, 0.0024, 0.004, 5, 4)).getConcreteSS()
        ' Ec = 3320 x 10 + 6900 = 40100.
        Assert.Equal(-5 / 40100, ss(0, 0), 9)
        ' r from the unconfined concrete's Ec = 3320 x sqrt(80) + 6900 = 36594.98:
        ' r = 36594.98 / (36594.98 - 100 / 0.0039) = 3.34080; at x = 0.5: 100 x 0.5r / (r - 1 + 0.5^r) = 68.4730.
        Assert.Equal(0.00195, ss(6, 0), 9)
        Assert.Equal(68.473, ss(6, 1), 4)
        Assert.Equal(100, ss(11, 1), 9)
        Assert.Equal(0.016675, ss(12, 0), 9)
        Assert.Equal(85, ss(12, 1), 9)
    End Sub

    <Fact>
    Public Sub StartsFromTheUnconfinedConcrete()
        Dim m As New clsMaterials
        m.UnconfinedConcrete = New clsMaterials.clsUnconfinedConcreteProperties With {.concrete_type = 2, .ConcreteDensity = 2400,
            .Fc = 80, .eo = 0.0024, .e85 = 0.004, .Ft = 5, .unconfinedDIF_fc = 1.2, .unconfinedDIF_ft = 1}
        Dim frm As New frmConfinedConcreteSS(m)
        ' The type combo follows the unconfined concrete's concrete_type of 2.
        Assert.Equal("HSC - Saatcioglu", frm.Controls.Find("cboType", True)(0).Text)
        ' With the dialog's k1 5.96 and fle 2: 1.2 x (80 + 11.92) = 110.304.
        Assert.Equal(110.304, frm.getConcreteSS()(11, 1), 6)
    End Sub

    Private Function LineDialogResult(n As String) As System.Windows.Forms.DialogResult
        Dim dlg As New frmAddLineReinf()
        ' Closes the error message box, the one other open form.
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                        If f IsNot dlg Then f.Close()
                                    Next
                                End Sub
        Dim clicker As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler clicker.Tick, Sub()
                                     clicker.Stop()
                                     dlg.Controls.Find("txtn", True)(0).Text = n
                                     ' The closer is started just before the click. If OK shows a
                                     ' modal message, PerformClick returns only after that message
                                     ' is closed, and the closer keeps ticking inside the
                                     ' message's loop until then.
                                     closer.Start()
                                     DirectCast(dlg.Controls.Find("OK_Button", True)(0), System.Windows.Forms.Button).PerformClick()
                                     closer.Stop()
                                     ' An OK that rejected the input leaves the dialog open, and
                                     ' closing it makes ShowDialog return Cancel.
                                     If dlg.Visible Then dlg.Close()
                                 End Sub
        ' The clicker first ticks inside ShowDialog's message loop, after the dialog is shown.
        clicker.Start()
        Return dlg.ShowDialog()
    End Function

    <Fact>
    Public Sub LinePatternNeedsTwoBars()
        ' The caller divides by n - 1.
        Assert.Equal(System.Windows.Forms.DialogResult.Cancel, LineDialogResult("1"))
        Assert.Equal(System.Windows.Forms.DialogResult.OK, LineDialogResult("2"))
    End Sub
End Class
