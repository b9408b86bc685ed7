''' <summary>
''' Drives the Preferences, User Guide and About screens through their forms and checks what they
''' show. The first test saves preferences, zeroes the globals they feed, then disposes and reshows
''' the main menu, so the Bearing/Distance and Clocks forms can only match if the saved settings
''' were read back. The second walks every guide topic, and through the dialog handler follows About
''' into the release notes and the disclaimer. It collects their texts in a list that is checked
''' once the run ends.
''' </summary>
Public Class InfoTests
    Inherits ProgramTest

    <Fact>
    Public Sub PreferencesSavedThenAppliedAtANewStart()
        UI.Run(Sub()
                   F.frmMenu.btnPref.PerformClick()
                   Dim p = F.frmPref
                   p.cmbClockRegion.SelectedIndex = 5
                   p.cmbClock.SelectedIndex = 0
                   p.cmbLat.SelectedIndex = 1
                   p.cmbLong.SelectedIndex = 1
                   p.Button2.PerformClick()
                   ' a new start: the globals as a fresh program has them, then the main menu loads
                   ClockRegion = 0 : Hemi = 0 : Merid = 0
                   ' The ClockRegion assert after Show only holds if showing the menu again
                   ' restores the saved value over the zero set just before.
                   F.frmMenu.Dispose()
                   F.frmMenu.Show()
                   Assert.Equal(5, ClockRegion)
                   F.frmMenu.btnBD.PerformClick()
                   Assert.Equal("N", F.frmBD.cmbLat.Text)
                   Assert.Equal("W", F.frmBD.cmbLong.Text)
                   F.frmMenu.btnClocks.PerformClick()
                   Assert.Equal("MADAGAS", F.frmClocks.grpNT.Text)
                   ' Removes the saved preferences so these settings do not carry into other
                   ' tests.
                   IO.File.Delete(MyPath & "/Documentation/Preferences")
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryGuideTopicShowsAndAboutOpensTheNotes()
        Dim seen As New List(Of String)
        UI.Run(Sub()
                   F.frmMenu.btnUserGuide.PerformClick()
                   Dim g = F.frmUserGuide
                   Dim nodes As New List(Of TreeNode)
                   ' Declared as an Action first so the body can call walk by name; it collects
                   ' every node depth-first, parents before children.
                   Dim walk As Action(Of TreeNodeCollection) = Sub(c)
                                                                   For Each n As TreeNode In c
                                                                       nodes.Add(n)
                                                                       walk(n.Nodes)
                                                                   Next
                                                               End Sub
                   walk(g.TreeView1.Nodes)
                   For Each n In nodes
                       g.TreeView1.SelectedNode = n
                       ' A topic counts as shown if it puts text in the help label or makes any of
                       ' the five pictures visible; Or evaluates every operand but gives the same
                       ' result as OrElse here.
                       Dim shown = g.lblHelp.Text <> "" Or g.pictAPP.Visible Or g.pictWS.Visible Or g.pictCalc.Visible Or g.pictToolbox.Visible Or g.pictResource.Visible
                       ' Passing the node text as the message names the topic that failed.
                       Assert.True(shown, n.Text)
                   Next
               End Sub, Sub(dlg)
                            If TypeOf dlg Is AboutBox1 Then
                                Dim a = CType(dlg, AboutBox1)
                                seen.Add(a.LabelProductName.Text & " " & a.LabelVersion.Text)
                                a.btnRelease.PerformClick()
                            ElseIf TypeOf dlg Is frmRelease Then
                                seen.Add(CType(dlg, frmRelease).txtNotes.Text.Split(ControlChars.Cr, ControlChars.Lf)(0))
                            ElseIf TypeOf dlg Is frmDisclaimer Then
                                seen.Add(CType(dlg, frmDisclaimer).txtDisclaimer.Text)
                                CType(dlg, frmDisclaimer).OKButton.PerformClick()
                            End If
                        End Sub)
        ' Each check passes only if that dialog actually appeared during the run, since seen is
        ' filled only by the dialog handler.
        Assert.Contains("Search_Area_Calculator Version 1.0.0.0", seen)
        Assert.Contains("SAR Calculator 1.0.0.0", seen)
        Assert.Contains(seen, Function(s) s.Contains("not the primary source"))
    End Sub
End Class
