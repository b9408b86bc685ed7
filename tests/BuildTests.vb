''' <summary>
''' Drives the calculator forms from the main menu the way a user would: it types inputs, clicks
''' calculate and compares each result label with a value worked out by hand. The area calculation
''' is checked with 2 h x 120 kt x 1.5 nm = 360. Probability of detection is checked twice: once for
''' a single coverage factor over several searches, and once for searches added one at a time
''' through prompts. A separate test clicks each menu button in turn and requires it to open exactly
''' one visible form besides the menu.
''' </summary>
Public Class CalculatorTests
    Inherits ProgramTest
    <Fact>
    Public Sub AtvsSolvesAreaFromTimeVelocitySpacing()
        Dim msgs = UI.Run(Sub()
                              F.frmMenu.btnATVS.PerformClick()
                              Dim frm = F.frmATVS
                              frm.cmbATVS.SelectedIndex = 0
                              UI.Type(frm.txtT, "2")
                              UI.Type(frm.txtV, "120")
                              UI.Type(frm.txtS, "1.5")
                              frm.btnCalc.PerformClick()
                              Assert.Equal("360", frm.lblA.Text)
                              ' after Clear the same calculation can be chosen again
                              frm.btnClear.PerformClick()
                              frm.cmbATVS.SelectedIndex = 0
                              ' An enabled time box is the sign that choosing index 0 again after
                              ' Clear took effect, even though the index matches the earlier pick.
                              Assert.True(frm.txtT.Enabled)
                          End Sub)
        Assert.Empty(msgs)
    End Sub

    <Fact>
    Public Sub CumulativePodFromCoverageFactors()
        Dim m = UI.Run(Sub()
                   F.frmMenu.btnCalcPOD.PerformClick()
                   Dim frm = F.frmCalcPOD
                   frm.TabControl1.SelectedTab = frm.TabPage1
                   UI.Type(frm.txtCF, "0.5")
                   UI.Type(frm.txtSrch, "4")
                   frm.btnCalcM.PerformClick()
                   ' erf(0.443) = 0.469 a search; 1 - 0.531^4 = 92 %
                   Assert.Equal("92%", frm.lblPODm.Text)
                   ' then a coverage beyond 10 a search: certain detection
                   UI.Type(frm.txtCF, "12")
                   ' Two searches are enough here, because any coverage factor above 10 is
                   ' expected to give 100% whatever the count.
                   UI.Type(frm.txtSrch, "2")
                   frm.btnCalcM.PerformClick()
                   Assert.Equal("100%", frm.lblPODm.Text)
               End Sub)
        Assert.Empty(m)
        ' Two searches added one by one through the input box: aggregate 1.5, average 0.75.
        UI.Run(Sub()
                   Dim frm = F.frmCalcPOD
                   frm.TabControl1.SelectedTab = frm.TabPage2
                   ' Each click on the add label raises a prompt. The handler passed with this run
                   ' answers 1 while the searches label is empty and 0.5 otherwise, so the
                   ' aggregate is 1 + 0.5 = 1.5.
                   UI.Raise(frm.lblAdd, "OnClick", EventArgs.Empty)
                   UI.Raise(frm.lblAdd, "OnClick", EventArgs.Empty)
                   frm.btnCalc.PerformClick()
                   Assert.Equal("2", frm.lblSearches.Text)
                   Assert.Equal("0.75", frm.lblCFa.Text)
                   ' The expected text is built from PODc with 1.5 and 2, so the form is compared
                   ' with that function's result rather than with a fixed percentage.
                   Assert.Equal(PODc(1.5, 2) & "%", frm.lblPOD.Text)
               End Sub, Sub(dlg) UI.Enter(dlg, If(F.frmCalcPOD.lblSearches.Text = "", "1", "0.5")))
    End Sub
End Class

Public Class MenuTests
    Inherits ProgramTest
    <Fact>
    Public Sub EveryMenuEntryOpensItsForm()
        UI.Run(Sub()
                   ' Gathers the buttons inside the menu's group boxes and adds the guide and
                   ' preferences buttons. The map button is left out. The count of 20 fails the
                   ' test if a button is added or removed.
                   Dim buttons = F.frmMenu.Controls.OfType(Of GroupBox)().SelectMany(Function(g) g.Controls.OfType(Of Button)()).
                       Concat({F.frmMenu.btnUserGuide, F.frmMenu.btnPref}).Where(Function(b) b IsNot F.frmMenu.btnSARC_Map).ToList()
                   Assert.Equal(20, buttons.Count)
                   For Each b In buttons
                       ' Every other form is hidden first, so the visibility check after the click
                       ' sees only the form this button opened.
                       For Each other In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot F.frmMenu).ToList()
                           other.Hide()
                       Next
                       b.PerformClick()
                       Dim opened = Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x IsNot F.frmMenu).ToList()
                       Assert.True(opened.Count = 1, b.Text & " opened " & String.Join(",", opened.Select(Function(x) x.Name)))
                       ' The opened form is closed so that it does not count toward the next
                       ' button's check.
                       opened(0).Close()
                   Next
               End Sub)
    End Sub
End Class
