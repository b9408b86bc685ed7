' Converts between latitude/longitude and UTM grid references in both directions, using the UTM
' and Coordinate types from the GPS library. The type combo sets CalcType and decides which input
' group is visible. The Calculate button reads CalcType to choose LLtoUTM or UTMtoLL, and each of
' those writes its result to lblGrid. Input boxes are normalised or cleared as the user types or
' leaves them, before any conversion runs.
Imports GPS

Public Class frmGridConverter
    ''' <summary>
    ''' 0 means latitude/longitude to grid and 1 means grid to latitude/longitude; cmbType's change
    ''' handler sets it and btnCalc reads it.
    ''' </summary>
    Dim CalcType As Integer

    Private Sub frmGridConverter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Zones 1 to 60 are added as integers, and UTMtoLL later reads the chosen zone back as
        ' text.
        For i = 1 To 60
            cmbZone.Items.Add(i)
        Next

        ' Both groups sit at the same left edge, so switching their visibility swaps them in
        ' place.
        Me.grpUTM.Left = Me.grpLL.Left

        ' Changing the index from its initial state raises SelectedIndexChanged, which shows the
        ' latitude/longitude group and sets CalcType to 0.
        Me.cmbType.SelectedIndex = 0
        Me.cmbLat.SelectedIndex = Hemi
        Me.cmbLong.SelectedIndex = Merid
        Me.cmbHemi.SelectedIndex = Hemi

    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged

        Dim SelIndex As Integer = Me.cmbType.SelectedIndex

        If SelIndex = 0 Then
            Me.grpUTM.Visible = False
            Me.grpLL.Visible = True
        Else
            Me.grpUTM.Visible = True
            Me.grpLL.Visible = False
        End If

        ' Clears a result left over from the other conversion direction.
        Me.lblGrid.Text = ""

        Me.CalcType = SelIndex

    End Sub

    Public Sub UTMtoLL()

        Try

            Dim sNorthing, sEasting, sZone As String
            sNorthing = Me.txtNorthings.Text
            sEasting = Me.txtEastings.Text
            sZone = Me.cmbZone.Text

            ' Any exception from building or converting the UTM value ends in the Catch, which
            ' blanks the result and shows the message.
            Dim myUTM As New UTM(sNorthing, sEasting, sZone)

            ' Any selection other than "N", including no selection, is treated as the southern
            ' hemisphere.
            If Me.cmbHemi.SelectedItem = "N" Then
                myUTM.UTMLatitudeHemisphere = UTMLat.North
            Else
                myUTM.UTMLatitudeHemisphere = UTMLat.South
            End If

            Me.lblGrid.Text = myUTM.Latitude.ToString & "   " & myUTM.Longitude.ToString

        Catch ex As System.Exception
            Me.lblGrid.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try

    End Sub

    Public Sub LLtoUTM()

        Try

            Dim calcLat, calcLong As Object

            calcLat = ConvLatDegDec(Me.txtLat.Text)

            ' A southern latitude becomes negative, so 33.5 with S selected becomes -33.5.
            If Me.cmbLat.SelectedItem = "S" Then
                calcLat = calcLat * -1
            End If

            ' If validation fails, the result and the offending input are cleared and no
            ' conversion runs.
            If Not CheckLatitude(calcLat, Me.txtLat.Text) Then
                Me.lblGrid.Text = ""
                Me.txtLat.Text = ""
                Exit Sub
            End If

            calcLong = ConvLonDegDec(Me.txtLong.Text)

            ' A western longitude becomes negative in the same way.
            If Me.cmbLong.SelectedItem = "W" Then
                calcLong = calcLong * -1
            End If

            If Not CheckLongitude(calcLong, Me.txtLong.Text) Then
                Me.lblGrid.Text = ""
                Me.txtLong.Text = ""
                Exit Sub
            End If

            Dim myCoordLat As New Coordinate(calcLat, CoordinateType.Latitude)
            Dim myCoordLong As New Coordinate(calcLong, CoordinateType.Longitude)

            Dim myUTM As New UTM(myCoordLat, myCoordLong)

            Dim Zone, Hemi, Northings, Eastings As String
            Dim EastingDone, NorthingDone As Double

            Zone = myUTM.Zone.ToString
            ' This local Hemi hides the module-level Hemi used in Load, and its letter is worked
            ' out from the signed latitude.
            Hemi = LatZoneChar(calcLat)
            ' Int drops the fraction, so an easting of 500123.87 is shown as 500123.
            EastingDone = Int(myUTM.Easting)
            Eastings = EastingDone.ToString
            NorthingDone = Int(myUTM.Northing)
            Northings = NorthingDone.ToString

            Me.lblGrid.Text = "Zone: " & Zone & Hemi & ",   " & "E " & Eastings & "   " & "N " & Northings

        Catch ex As System.Exception
            Me.lblGrid.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try

    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        ' Only 0 and 1 lead to a conversion; any other CalcType does nothing.
        If Me.CalcType = 0 Then LLtoUTM()
        If Me.CalcType = 1 Then UTMtoLL()

        Me.btnFocus.Focus()

    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        Me.lblGrid.Text = ""
        Me.txtEastings.Text = ""
        Me.txtNorthings.Text = ""
        Me.cmbZone.Text = ""
        Me.txtLat.Text = ""
        Me.txtLong.Text = ""

        Me.btnFocus.Focus()

    End Sub

    Private Sub txtEastings_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEastings.KeyUp
        ' Any text that is not numeric wipes the whole box, so typing a letter after "123" leaves
        ' it empty.
        If Not IsNumeric(Me.txtEastings.Text) Then
            Me.txtEastings.Text = ""
        End If

    End Sub
    Private Sub txtNorthings_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNorthings.KeyUp
        If Not IsNumeric(Me.txtNorthings.Text) Then
            Me.txtNorthings.Text = ""
        End If

    End Sub

    Private Sub txtLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat.LostFocus

        ' The text is normalised first and then validated; sender is late-bound, so .text is
        ' resolved at run time.
        sender.text = AutoLatitude(sender.text)

        CheckLat(sender.text, sender)

    End Sub

    Private Sub txtLong_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLong.LostFocus

        sender.text = AutoLongitude((sender.text))

        CheckLon(sender.text, sender)

    End Sub
    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click

        ' Toggles always-on-top and keeps the menu check mark in step with it.
        If TopMost = True Then
            TopMost = False
            mnuTopMost.Checked = False
        Else
            TopMost = True
            mnuTopMost.Checked = True
        End If

    End Sub

End Class
