''' <summary>Public search-and-rescue resources; a double-click opens one in the browser or viewer.</summary>
Public Class frmLinks
    ''' <summary>
    ''' Each row holds a display title in column 0 and its target in column 1. The Load handler adds
    ''' the rows to the list in this order, and the double-click handler opens column 1 of the
    ''' chosen item.
    ''' </summary>
    Private ReadOnly Links(,) As String = {
        {"IMO: Search and rescue", "https://www.imo.org/en/OurWork/Safety/Pages/SearchAndRescue.aspx"},
        {"ICAO: Search and rescue", "https://www.icao.int/safety/Pages/SAR.aspx"},
        {"Cospas-Sarsat", "https://www.cospas-sarsat.int"},
        {"NOAA World Magnetic Model", "https://www.ncei.noaa.gov/products/world-magnetic-model"},
        {"US Coast Guard: SAROPS and leeway", "https://www.dco.uscg.mil/Our-Organization/Assistant-Commandant-for-Response-Policy-CG-5R/Office-of-Incident-Management-Preparedness-CG-5RI/US-Coast-Guard-Office-of-Search-and-Rescue-CG-SAR/"}}

    Private Sub frmLinks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first leaves the list holding only the rows of Links, whatever it held before.
        lstLinks.Items.Clear()
        ' GetUpperBound(0) is the last row index, so with five rows i runs from 0 to 4.
        For i As Integer = 0 To Links.GetUpperBound(0)
            lstLinks.Items.Add(New ListViewItem(New String() {Links(i, 0), Links(i, 1)}))
        Next
    End Sub

    Private Sub lstLinks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLinks.DoubleClick
        ' A double-click with nothing selected does nothing.
        If lstLinks.SelectedItems.Count = 0 Then Exit Sub
        Try
            ' Any exception from starting the target ends in the message below.
            Process.Start(lstLinks.SelectedItems(0).SubItems(1).Text)
        Catch ex As Exception
            MsgBox("Unable to process request", vbExclamation, "Links")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
