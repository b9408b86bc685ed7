''' <summary>
''' Lets the user enter a time and pick a zone, then passes both to frmClocks.FindTime and closes.
''' Pressing Enter in txtTime and clicking btnApply both go through Apply, which does nothing until
''' a zone is selected. Cancel instead calls frmClocks.ResetTimeFind, calls SetToolTip(1) and turns
''' frmClocks' Timer1 back on before closing. On load, the zone choices are replaced to match
''' ClockRegion.
''' </summary>
Public Class frmTimeFind

    Private Sub txtTime_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyDown
        ' Enter submits the time just as btnApply does, so typing a time and pressing Enter is
        ' enough.
        If e.KeyCode = Keys.Enter Then
            Call Apply()
        End If
    End Sub

    Public Sub Apply()
        ' With no zone chosen this returns early and leaves the form open, so FindTime is never
        ' reached without a zone.
        If cmbZone.SelectedItem = "" Then
            Exit Sub
        Else
            ' The time text goes through as typed, unchecked here; only the zone is converted to
            ' String.
            frmClocks.FindTime(txtTime.Text, CStr(cmbZone.SelectedItem))
            Close()
        End If
    End Sub

    Private Sub btnApply_Click(sender As Object, e As System.EventArgs) Handles btnApply.Click
        Call Apply()
    End Sub


    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel skips FindTime and instead calls back into frmClocks to reset the find and
        ' re-enable its timer.
        frmClocks.ResetTimeFind()
        frmClocks.SetToolTip(1)
        frmClocks.Timer1.Enabled = True
        Close()
    End Sub

    Private Sub frmTimeFind_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Region 0, or any value outside 1 to 5, keeps the designer's zone list.
        If ClockRegion = 0 Then
        End If

        'Makes sure that the local zones are avaiable as options for the user
        If ClockRegion = 1 Then
            ' Clearing first keeps the designer's entries out; each region's list has nine zones,
            ' always starting with UTC.
            cmbZone.Items.Clear()

            cmbZone.Items.Add("UTC")
            cmbZone.Items.Add("COCOS")
            cmbZone.Items.Add("CHRIS IS")
            cmbZone.Items.Add("WST")
            cmbZone.Items.Add("CST")
            cmbZone.Items.Add("EST")
            cmbZone.Items.Add("SOL IS")
            cmbZone.Items.Add("NEW CAL")
            cmbZone.Items.Add("NZ")
        End If
        If ClockRegion = 2 Then
            cmbZone.Items.Clear()

            cmbZone.Items.Add("UTC")
            cmbZone.Items.Add("RÉUNION")
            cmbZone.Items.Add("SRI")
            cmbZone.Items.Add("INDON")
            cmbZone.Items.Add("TIMOR")
            cmbZone.Items.Add("PNG")
            cmbZone.Items.Add("AUS")
            cmbZone.Items.Add("NEW CAL")
            cmbZone.Items.Add("NZ")
        End If
        If ClockRegion = 3 Then
            cmbZone.Items.Clear()

            cmbZone.Items.Add("UTC")
            cmbZone.Items.Add("PALAU")
            cmbZone.Items.Add("GUAM")
            cmbZone.Items.Add("SOL IS")
            cmbZone.Items.Add("VANUATU")
            cmbZone.Items.Add("NAURU")
            cmbZone.Items.Add("MARSH IS")
            cmbZone.Items.Add("KIRIBATI")
            cmbZone.Items.Add("FIJI")
        End If
        If ClockRegion = 4 Then
            cmbZone.Items.Clear()

            cmbZone.Items.Add("UTC")
            cmbZone.Items.Add("TUVALU")
            cmbZone.Items.Add("WAL-FUT")
            cmbZone.Items.Add("TONGA")
            cmbZone.Items.Add("TOKELAU")
            cmbZone.Items.Add("SAMOA")
            cmbZone.Items.Add("NIUE")
            cmbZone.Items.Add("COOK IS")
            cmbZone.Items.Add("FR POLYN")
        End If
        If ClockRegion = 5 Then
            cmbZone.Items.Clear()

            cmbZone.Items.Add("UTC")
            cmbZone.Items.Add("S.AFRICA")
            cmbZone.Items.Add("MADAGAS")
            cmbZone.Items.Add("SEYCHELL")
            cmbZone.Items.Add("MAURITIUS")
            cmbZone.Items.Add("MALDIVES")
            cmbZone.Items.Add("SRI LANKA")
            cmbZone.Items.Add("INDIA")
            cmbZone.Items.Add("INDON")
        End If
    End Sub

End Class
