Imports System.Xml.Linq

Public Class AllocationTests
    Inherits ProgramTest
    ' A 10 x 10 nm box about 35 00S 150 00E, tracks 2 nm apart (5 legs), saved, then allocated to aircraft;
    ' a bounded area is 12 x 12 nm, its corners on whole minutes (34 54S, 35 06S).
    Private Shared Function Allocate(bounded As Boolean, scc As String) As frmAllocation
        If F.frmAllocation.Visible Then F.frmAllocation.Close()
        F.frmMenu.btnCoords.PerformClick()
        Dim c = F.frmCoords
        If Not c.pnlNew.Visible Then c.mnuNew.PerformClick()
        c.cmbNewSearch.SelectedIndex = 0
        UI.Type(c.txtRadLat, "35 00.00")
        c.cmbRadLat.SelectedIndex = 0
        UI.Type(c.txtRadLong, "150 00.00")
        c.cmbRadLong.SelectedIndex = 0
        UI.Type(c.txtNewRadius, If(bounded, "6", "5"))
        If bounded Then c.rbRadBA.Checked = True Else c.rbRadPar.Checked = True
        c.btnBuild.PerformClick()
        If Not bounded Then UI.Type(c.txtTS, "2")
        c.mnuSave.PerformClick()
        c.mnuAllocate.PerformClick()
        Dim a = F.frmAllocation
        a.txtStartTime.Text = "12/14/2026 06:00"
        a.btnTimeApply.PerformClick()
        Return a
    End Function

    ''' <summary>Answers the dialogs: the plan's file, then (after the plan is saved) the output file.</summary>
    Private Shared Function Dialogs(scc As String, Optional output As String = Nothing) As Action(Of Form)
        Dim saved = False
        Return Sub(dlg)
                   If dlg.GetType().Name = "DialogForm" Then
                       UI.FileName(dlg, If(saved AndAlso output IsNot Nothing, output, scc))
                       saved = True
                   End If
                   If TypeOf dlg Is frmAllocType Then
                       CType(dlg, frmAllocType).rbAir.Checked = True
                       CType(dlg, frmAllocType).btnOK.PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>Types into a grid cell as a user does: the cell made current, then its value.</summary>
    Private Shared Sub Cell(a As frmAllocation, row As Integer, col As Integer, value As Object)
        a.gridAcftAlloc.CurrentCell = a.gridAcftAlloc.Rows(row).Cells(col)
        a.gridAcftAlloc.CurrentCell.Value = value
    End Sub

    ''' <summary>Types into a grid cell's editing box and leaves it, so its end-of-edit checks run.</summary>
    Private Shared Sub Typed(a As frmAllocation, row As Integer, col As Integer, value As String)
        a.gridAcftAlloc.CurrentCell = a.gridAcftAlloc.Rows(row).Cells(col)
        a.gridAcftAlloc.BeginEdit(True)
        a.gridAcftAlloc.EditingControl.Text = value
        a.gridAcftAlloc.EndEdit()
    End Sub

    <Fact>
    Public Sub RowsGetTimeOnTaskAndTheEnduranceColour()
        Dim scc = Path.Combine(Path.GetTempPath(), "alloc test.scc")
        Dim copy = Path.Combine(Path.GetTempPath(), "alloc copy.scc")
        Dim answer = Dialogs(scc, copy)
        Dim m = UI.Run(Sub()
                   Dim a = Allocate(False, scc)
                   Assert.Equal("5", a.lblTotLegs.Text)
                   a.tsAircraft.PerformClick()
                   Cell(a, 0, 0, "RESCUE1")
                   Cell(a, 0, 6, "Parallel Leg")
                   Cell(a, 0, 7, "1:3")
                   Cell(a, 0, 3, "15")
                   Cell(a, 0, 2, "120")
                   ' legs 1 to 3: three 10 nm legs and two 2 nm steps = 34 nm at 120 kts = 17 minutes
                   Assert.Equal("17", CStr(a.gridAcftAlloc.Rows(0).Cells(9).Value))
                   Assert.Equal(Color.Red, a.gridAcftAlloc.Rows(0).Cells(9).Style.ForeColor)
                   Cell(a, 0, 3, "30")
                   Assert.Equal(Color.Black, a.gridAcftAlloc.Rows(0).Cells(9).Style.ForeColor)
                   Assert.Equal("1", a.lblAssets.Text)
                   a.tsSave.PerformClick()
                   a.tsReload.PerformClick()
                   Assert.Equal("RESCUE1", a.gridAcftAlloc.Rows(0).Cells(0).Value)
                   Assert.Equal("1:3", a.gridAcftAlloc.Rows(0).Cells(7).Value)
                   ' the allocated area edited, then saved as a copy with its allocation: the copy is the
                   ' file as it was, so the edit is still to be saved
                   a.Close()
                   F.frmCoords.txtOrientation.Text = "045"
                   F.frmCoords.mnuSaveAs.PerformClick()
                   Assert.True(IO.File.ReadLines(copy).Contains("Allocation"))
                   F.frmCoords.mnuNew.PerformClick()
               End Sub, Sub(dlg)
                            answer(dlg)
                            If dlg.GetType().Name = "MessageBoxForm" AndAlso UI.Seen.Last() = "Do you want to save a copy with the allocation details?" Then UI.Click(dlg, "Yes")
                        End Sub)
        Assert.Equal("Do you want to save the Search Area Coords?", m.Last())
    End Sub

    <Fact>
    Public Sub TaskGpxBriefAndTheOneSectorRule()
        Dim scc = Path.Combine(Path.GetTempPath(), "alloc gpx.scc")
        Dim gpx = Path.Combine(Path.GetTempPath(), "alloc task.gpx")
        Dim m = UI.Run(Sub()
                           Dim a = Allocate(False, scc)
                           a.tsAircraft.PerformClick()
                           Cell(a, 0, 0, "RESCUE2")
                           Cell(a, 0, 4, "1000")
                           Cell(a, 0, 5, "A")
                           Cell(a, 0, 6, "Parallel Leg")
                           Cell(a, 0, 7, "2:3")
                           Cell(a, 0, 8, "12/14/2026 06:00")
                           a.tsSave.PerformClick()
                           a.gridAcftAlloc.CurrentCell = a.gridAcftAlloc.Rows(0).Cells(0)
                           a.tsGPX.PerformClick()
                           a.tsBrief.PerformClick()
                           Assert.True(CBool(a.gridAcftAlloc.Rows(0).Cells(13).Value), "published")
                           ' an emptied ETA is no date to check
                           Typed(a, 0, 8, "")
                           Assert.Equal("", a.gridAcftAlloc.Rows(0).Cells(8).Value)
                           ' a bad position for a comms relay is refused
                           a.tsAircraft.PerformClick()
                           Cell(a, 1, 6, "Comms Relay")
                           Typed(a, 1, 7, "99 00.00S  150 00.00E")
                       End Sub, Dialogs(scc, gpx))
        Dim ns As XNamespace = "http://www.topografix.com/GPX/1/1"
        ' legs 2 and 3: their four end points
        Assert.Equal(4, XDocument.Load(gpx).Descendants(ns + "rtept").Count())
        PdfTests.AssertValidPdf(MyPath & "/Templates/RESCUE2 Search Brief.pdf")
        Assert.Contains(m, Function(x) x.StartsWith("Latitude 99 00.00S"))
        Assert.DoesNotContain(m, Function(x) x.StartsWith("The DTG entered"))
    End Sub

    <Fact>
    Public Sub BoundedAreaSplitsIntoSubAreasInsideIt()
        Dim scc = Path.Combine(Path.GetTempPath(), "alloc bounded.scc")
        Dim gpx = Path.Combine(Path.GetTempPath(), "alloc area.gpx")
        UI.Run(Sub()
                   Dim a = Allocate(True, scc)
                   Assert.Equal("Bounded Area", a.SrchType)
                   a.mnuSystemAllocate.PerformClick()
                   Assert.True(a.grpBA_Split.Visible)
                   a.cmbBA.Text = "4"
                   Assert.Equal("36 SQNM", a.lblBA_SQNM.Text)      ' 144 / 4
                   a.btnBA_Apply.PerformClick()
                   Assert.Equal("4", a.lblTotLegs.Text)
                   a.tsAircraft.PerformClick()
                   Cell(a, 0, 0, "RESCUE3")
                   Cell(a, 0, 6, "Bounded Area")
                   Cell(a, 0, 7, "2:4")
                   ' a comms relay picked from the task list goes 4 nm out from the middle of the box's side
                   a.tsAircraft.PerformClick()
                   a.gridAcftAlloc.CurrentCell = a.gridAcftAlloc.Rows(1).Cells(6)
                   a.gridAcftAlloc.BeginEdit(True)
                   Dim task = CType(a.gridAcftAlloc.EditingControl, ComboBox)
                   task.SelectedItem = "Comms Relay"
                   UI.Raise(task, "OnSelectionChangeCommitted", EventArgs.Empty)
                   Assert.Equal("35 00.00S  150 12.21E", CStr(a.gridAcftAlloc.Rows(1).Cells(7).Value))
                   a.tsSave.PerformClick()
                   a.gridAcftAlloc.CurrentCell = a.gridAcftAlloc.Rows(0).Cells(0)
                   a.tsGPX.PerformClick()
               End Sub, Dialogs(scc, gpx))
        Dim ns As XNamespace = "http://www.topografix.com/GPX/1/1"
        Dim pts = XDocument.Load(gpx).Descendants(ns + "rtept").ToList()
        ' the second quarter of the 12 x 12 nm box (34 54S - 35 06S, 149 52.7E - 150 07.3E), closed
        Assert.Equal(5, pts.Count)
        For Each p In pts
            Assert.InRange(CDbl(p.Attribute("lat").Value), -35.101, -34.899)
            Assert.InRange(CDbl(p.Attribute("lon").Value), 149.877, 150.123)
        Next
    End Sub
End Class
