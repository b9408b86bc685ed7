''' <summary>
''' The drift targets and their leeway: speed (kts) = slope × wind (kts) + offset, divergence in degrees
''' either side of downwind. Figures from the leeway table of the IAMSAR Manual Vol. II (Appendix N).
''' </summary>
Public Class frmDriftTargets
    ''' <summary>
    ''' Column 0 is the list label and the name stored in Target. Column 1 is a comma-separated
    ''' triple that Load splits into sub-items and btnOK passes whole to LeewWay.
    ''' </summary>
    Private ReadOnly Targets(,) As String = {
        {"Person in Water (PIW)", "0.011, 0.07, 30"},
        {"Life raft, no ballast, no drogue", "0.042, 0.03, 22"},
        {"Life raft, deep ballast, no drogue", "0.029, 0.04, 22"},
        {"Life raft with drogue", "0.018, 0.03, 22"},
        {"Capsized life raft", "0.017, 0.00, 22"},
        {"Surf board / sea kayak", "0.011, 0.24, 30"},
        {"Sport boat, modified V-hull", "0.069, -0.08, 30"},
        {"Sport fishing vessel", "0.042, 0.03, 30"},
        {"Commercial fishing vessel", "0.037, 0.02, 48"},
        {"Sailing vessel (mono-hull)", "0.030, 0.00, 48"},
        {"Coastal freighter", "0.028, 0.00, 48"}}

    Private Sub frmDriftTargets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstTargets.Items.Clear()
        For i As Integer = 0 To Targets.GetUpperBound(0)
            Dim Item As New ListViewItem(Targets(i, 0))
            ' The triple is split on commas and trimmed, so "0.011, 0.07, 30" becomes three
            ' sub-items: "0.011", "0.07" and "30".
            Item.SubItems.AddRange(Targets(i, 1).Split(","c).Select(Function(x) x.Trim()).ToArray())
            lstTargets.Items.Add(Item)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, lstTargets.DoubleClick
        ' A double-click also comes here. With nothing selected, the form stays open and nothing
        ' is set.
        If lstTargets.SelectedIndices.Count = 0 Then Exit Sub
        ' The list index matches the Targets row because Load clears the list and then adds the
        ' rows in order.
        Dim i As Integer = lstTargets.SelectedIndices(0)
        LeewWay(Targets(i, 1))
        Target = Targets(i, 0)
        frmNWM.lblTarget.Text = Target
        frmNWM.btnProcess.Enabled = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
