''' <summary>The program's disclaimer; OKButton closes it.</summary>
Public Class frmDisclaimer

    Private Sub frmDisclaimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The text is assigned on every load, so each opening shows the same fixed text.
        txtDisclaimer.Text = "SAR Calculator assists search and rescue planning. It is not the primary source for the " &
            "decisions of the SAR Mission Coordinator (SMC): every result must be checked against the approved manuals, " &
            "procedures and the SMC's own judgement. The authors accept no liability for the use of its results."
        ' Selecting an empty range at 0 puts the caret at the start with no text highlighted, so
        ' the box opens at the top.
        txtDisclaimer.Select(0, 0)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Close()
    End Sub
End Class
