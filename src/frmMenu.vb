''' <summary>
''' Acts as a launcher: each button's Click handler calls Show on one form's default instance, so
''' repeated clicks reuse that instance while it stays open rather than creating another. Before any
''' button is used, the Load handler applies the saved preferences when the Preferences file exists
''' in the Documentation folder under MyPath. The SARC_Map button starts a separate executable from
''' SARC_Map_Path, and a failed start shows a message instead of raising an error. Exit closes this
''' form.
''' </summary>
Public Class frmMenu
    ' The program's main window: each entry shows the default instance of its form.

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved preferences apply from the start, as closing Preferences applies them.
        If IO.File.Exists(MyPath & "\Documentation\Preferences") Then frmPref.ApplySaved()
    End Sub

    Private Sub btnATVS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATVS.Click
        ' Show rather than ShowDialog opens the form modelessly, so the menu stays usable
        ' alongside it.
        frmATVS.Show()
    End Sub

    Private Sub btnCalcPOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcPOD.Click
        frmCalcPOD.Show()
    End Sub

    Private Sub btnNWM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNWM.Click
        frmNWM.Show()
    End Sub

    Private Sub btnSrchRad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrchRad.Click
        frmSrchRad.Show()
    End Sub

    Private Sub btnAirSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAirSearch.Click
        frmAirSearch.Show()
    End Sub

    Private Sub btnVSLsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVSLsearch.Click
        frmVSLsearch.Show()
    End Sub

    Private Sub btnCoords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoords.Click
        frmCoords.Show()
    End Sub

    Private Sub btnTSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSC.Click
        frmTSC.Show()
    End Sub

    Private Sub btnTSCM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSCM.Click
        frmTSCM.Show()
    End Sub

    Private Sub btnIntercept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntercept.Click
        frmIntercept.Show()
    End Sub

    Private Sub btnGridConverter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridConverter.Click
        frmGridConverter.Show()
    End Sub

    Private Sub btnFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuel.Click
        frmFuel.Show()
    End Sub

    Private Sub btnClocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClocks.Click
        frmClocks.Show()
    End Sub

    Private Sub btnBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBD.Click
        frmBD.Show()
    End Sub

    Private Sub btnDaylight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaylight.Click
        frmDaylight.Show()
    End Sub

    Private Sub btnTimeCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeCalculator.Click
        frmTimeCalculator.Show()
    End Sub

    Private Sub btnCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompute.Click
        frmCompute.Show()
    End Sub

    Private Sub btnLinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinks.Click
        ' frmLinks fills its list in its own Load handler, so each newly created instance shows
        ' the full set of rows.
        frmLinks.Show()
    End Sub

    Private Sub btnUserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserGuide.Click
        frmUserGuide.Show()
    End Sub

    Private Sub btnPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPref.Click
        frmPref.Show()
    End Sub

    Private Sub btnSARC_Map_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSARC_Map.Click
        Try
            ' SARC_Map_Path is joined with a leading backslash here, so it is expected to hold no
            ' trailing backslash. A missing file or any other start failure goes to the message
            ' below.
            Process.Start(SARC_Map_Path & "\SARC_Map.exe")
        Catch ex As Exception
            MsgBox("Unable to process request", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close raises the form's FormClosing and FormClosed events, just as the title-bar close
        ' box does.
        Me.Close()
    End Sub
End Class
