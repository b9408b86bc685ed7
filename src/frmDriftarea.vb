' Saves and opens the form's drift-calculation data as .sca files through modFiles, keeping the
' window title, the dirty flag and the last file path in step with the file. SaveNew proposes a
' default name from CalcType and PlotType, writes with SaveFile3 and builds the title from the
' chosen path. Opening calls CheckSave, clears the route grid on frmRouteEditor, loads with
' OpenFile3, then reruns ProcessRoute or ProcessCoastal by CalcType and enables the menus that
' need loaded data. A failed open clears the file names and disables Save As.
Imports System.Math

Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save defaults use 1 for oceanic and 2 for coastal names; opening runs ProcessRoute only for
    ''' 1.
    ''' </summary>
    Public CalcType As Integer
    ''' <summary>
    ''' Gates SaveNew: nothing is saved while this is False.
    ''' </summary>
    Public Processed As Boolean
    ''' <summary>
    ''' 1 gives datum default names and any other value route names; 2 relabels the result as a
    ''' drifted route on open.
    ''' </summary>
    Public PlotType As Integer

    Dim BoolDirty As Boolean 'Form was edited since last save
    ''' <summary>
    ''' Bare file name without directory; once set, it overrides the default names in SaveNew.
    ''' </summary>
    Dim FileName As String
    Dim MyTitle As String
    ''' <summary>
    ''' Full path of the last file written or opened, cleared when an open fails.
    ''' </summary>
    Dim SavedFile As String

    Friend WithEvents mnuLightCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTimeCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents numDre As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFEx As System.Windows.Forms.TextBox
    Friend WithEvents txtFEy As System.Windows.Forms.TextBox
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpNew As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents lblDre As System.Windows.Forms.Label
    Friend WithEvents lblDriftType As System.Windows.Forms.Label
    Friend WithEvents btnRoute As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Public Overloads Sub SaveNew()
        If (Processed = False) Then Return

        SaveFileDialog1.Filter = "SAR Calculator files (*.sca)|*.sca"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        ' Defaults apply only while FileName is empty; a CalcType other than 1 or 2 leaves it
        ' unchanged.
        Select Case CalcType
            Case 1
                If PlotType = 1 Then
                    If FileName = "" Then FileName = "Oceanic Datum Plot.sca"
                Else
                    If FileName = "" Then FileName = "Oceanic Route Plot.sca"
                End If

            Case 2
                If PlotType = 1 Then
                    If FileName = "" Then FileName = "Coastal Datum Plot.sca"
                Else
                    If FileName = "" Then FileName = "Coastal Route Plot.sca"
                End If
        End Select

        SaveFileDialog1.FileName = FileName

        If (SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Dim FileNumber As Integer
            Dim I As Integer

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Call System.Threading.Thread.Sleep(1000)

            ' SaveFile3 does the writing; the steps after it only refresh the form's state.
            Call modFiles.SaveFile3((SaveFileDialog1.FileName))

            SavedFile = SaveFileDialog1.FileName

            FileNumber = Len(SaveFileDialog1.FileName)

            ' Scans backwards for the last backslash, so "C:\Plots\Oceanic Route Plot.sca" gives
            ' "Oceanic Route Plot.sca"; with no backslash FileName keeps its earlier value.
            For I = FileNumber To 1 Step -1
                If Mid(SaveFileDialog1.FileName, I, 1) = "\" Then
                    FileName = Mid(SaveFileDialog1.FileName, I + 1, FileNumber - I)
                    Exit For
                End If
            Next I

            FileNumber = Len(FileName)
            ' Drops the last four characters for the ".sca" extension: "Oceanic Route Plot.sca"
            ' becomes "Oceanic Route Plot".
            MyTitle = Mid(FileName, 1, FileNumber - 4)

            Me.Text = MyTitle

            mnuSaveAs.Enabled = True

            BoolDirty = False

            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim FileNumber As Integer

        ' Runs before the dialog, so it happens even if the user then cancels.
        Call CheckSave()

        OpenFileDialog1.Filter = "Compatible files (*.sca)|*.sca"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try

                'Rebuild the forms
                Call frmRouteEditor.gridRte.Rows.Clear()
                ' The route grid has just been cleared; the CalcType and PlotType tests below see
                ' whatever state this load leaves.
                Call modFiles.OpenFile3((OpenFileDialog1.FileName))

                btnProcess.Enabled = True

                FileName = OpenFileDialog1.SafeFileName
                FileNumber = Len(FileName)
                ' Same four-character trim as in SaveNew; SafeFileName already has no directory.
                MyTitle = Mid(FileName, 1, FileNumber - 4)

                Me.Text = MyTitle

                If PlotType = 2 Then
                    lblDriftType.Text = "Drifted Route"
                    btnRoute.ForeColor = System.Drawing.Color.Red
                End If

                ' Type 1 reprocesses the route and enables wind and the Dre control; otherwise FEx
                ' and FEy are set to 5 and 1 before ProcessCoastal.
                If CalcType = 1 Then
                    Call ProcessRoute()

                    mnuWind.Enabled = True
                    lblDre.Enabled = True
                    numDre.Enabled = True
                Else
                    txtFEx.Text = "5"
                    txtFEy.Text = "1"
                    lblDre.Enabled = False
                    numDre.Enabled = False
                    Call ProcessCoastal()
                End If

                BoolDirty = False
                SavedFile = OpenFileDialog1.FileName
                grpNew.Visible = False
                mnuNew.Enabled = True
                mnuLightCalc.Enabled = True
                mnuTimeCalc.Enabled = True
                mnuWizard.Enabled = True
                mnuSaveAs.Enabled = True

            Catch ex As Exception
                ' Any exception from clearing, loading or processing lands here; with the names
                ' reset, a later SaveNew falls back to a default name.
                MsgBox("There was a problem opening the file", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "SAR Calculator")
                FileName = ""
                SavedFile = ""
                mnuSaveAs.Enabled = False

            End Try
        End If
    End Sub

End Class
