Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    ''' <summary>Every row's Time on Task red when it exceeds the endurance (cell 3, minutes), else black.</summary>
    Public Sub CheckEndurance()
        For Each Row As DataGridViewRow In gridAcftAlloc.Rows
            If Val(Row.Cells(9).Value) > Val(Row.Cells(3).Value) Then
                Row.Cells(9).Style.ForeColor = Color.Red
            Else
                Row.Cells(9).Style.ForeColor = Color.Black
            End If
        Next
    End Sub

    ''' <summary>The number of rows with a callsign.</summary>
    Public Sub Count_Resources()
        Dim Count As Integer
        For Each Row As DataGridViewRow In gridAcftAlloc.Rows
            If Row.Cells(0).Value > "" Then Count += 1
        Next
        lblAssets.Text = Count
    End Sub

    ''' <summary>
    ''' Time on task for a Comms Relay or OSC row, which has no legs: the endurance when blank,
    ''' coloured against it.
    ''' </summary>
    Public Sub Comms_ToT(ByVal Row As Integer)
        With gridAcftAlloc.Rows(Row)
            If .Cells(9).Value = "" Then .Cells(9).Value = .Cells(3).Value
            If Val(.Cells(9).Value) > Val(.Cells(3).Value) Then
                .Cells(9).Style.ForeColor = Color.Red
            Else
                .Cells(9).Style.ForeColor = Color.Black
            End If
        End With
        BoolDirty = True
    End Sub

    ''' <summary>True for a row to plot: callsign, task and legs, area or position all filled.</summary>
    Public Function SendToMap(ByVal Row As Integer) As Boolean
        With gridAcftAlloc.Rows(Row)
            Return .Cells(0).Value > "" And .Cells(6).Value > "" And .Cells(7).Value > ""
        End With
    End Function

    ''' <summary>
    ''' Splits the bounded box (the first four lines of AllocGPX, corners in decimal degrees, in
    ''' BoxCoords' order) into Legs_Areas equal parts along its first side; each part's four corners
    ''' in the same text form.
    ''' </summary>
    Public Sub Assign_SubAreas()
        Dim Lat(4), Lon(4) As Double
        Dim Sep As String = " "
        Dim Reader As New IO.StringReader(AllocGPX)
        For i As Integer = 1 To 4
            Dim Line As String = Trim(Reader.ReadLine())
            If Line.Contains(",") Then Sep = ", "
            Dim Parts() As String = Line.Split(New Char() {" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            Lat(i) = Val(Parts(0))
            Lon(i) = Val(Parts(1))
        Next
        ReDim Sub_Area_Coords(Legs_Areas, 4)
        For k As Integer = 1 To Legs_Areas
            Dim t0 As Double = (k - 1) / Legs_Areas, t1 As Double = k / Legs_Areas
            Sub_Area_Coords(k, 1) = (Lat(1) + t0 * (Lat(2) - Lat(1))) & Sep & (Lon(1) + t0 * (Lon(2) - Lon(1)))
            Sub_Area_Coords(k, 2) = (Lat(1) + t1 * (Lat(2) - Lat(1))) & Sep & (Lon(1) + t1 * (Lon(2) - Lon(1)))
            Sub_Area_Coords(k, 3) = (Lat(4) + t1 * (Lat(3) - Lat(4))) & Sep & (Lon(4) + t1 * (Lon(3) - Lon(4)))
            Sub_Area_Coords(k, 4) = (Lat(4) + t0 * (Lat(3) - Lat(4))) & Sep & (Lon(4) + t0 * (Lon(3) - Lon(4)))
        Next
    End Sub

    ''' <summary>Shows the split of a bounded area into sub-areas (its Apply and Cancel are btnBA_Apply and btnCancelBA).</summary>
    Private Sub mnuSystemAllocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSystemAllocate.Click
        If SrchType <> "Bounded Area" Then Exit Sub
        cmbBA.Text = Legs_Areas
        grpBA_Split.Visible = True
        grpBA_Split.BringToFront()
    End Sub

    Private Sub tsMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMap.Click
        Create_Map_File(1)
    End Sub
End Class
