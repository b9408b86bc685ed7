Imports System.Globalization

''' <summary>
''' Shared state for the wizard, the solution text arrays and the date-format codes; any form in the
''' program can read or change it.
''' </summary>
Module modGeneral
    Public WizardActive As Boolean
    Public Wizard(4) As Boolean
    Public WizardStage As Integer
    Public Solution_One(20) As String
    Public Solution_Two(4) As String
    Public Solution_Three(7) As String
    Public SARC_Map_Path As String = String.Concat(Application.StartupPath, "\SARC_Map")
    Public SARC_DTG As Integer
    Public MyPath As String = Application.StartupPath
    Public ShortDateFormat As Integer
    Public TTstring As String
    Public Hemi, Merid As Integer

    ''' <summary>
    ''' Returns True when the wizard may start: either no module is open, or the user agreed to
    ''' close them. Returns False only when the user declines.
    ''' </summary>
    Public Function CheckWizard(ByVal sender As Integer) As Boolean
        Dim Msg As Integer
        Dim OpenModule As Boolean

        OpenModule = frmCoords.Visible Or frmTSC.Visible Or frmTSCM.Visible Or _
            frmAirSearch.Visible Or frmVSLsearch.Visible
        If OpenModule = True Then CheckWizard = True

        ' Caller 1 also has to check the search radius form, and caller 2 the form checked just
        ' below.
        OpenModule = sender = 1 And frmSrchRad.Visible
        If OpenModule = True Then CheckWizard = True

        If sender = 2 Then
            OpenModule = frmNWM.Visible
            If OpenModule = True Then CheckWizard = True
        End If

        ' CheckWizard is still False here unless one of the checks above found an open form.
        If CheckWizard = True Then
            Msg = MsgBox("The Wizard will have to close any open Modules." & vbNewLine _
                   & "Confirm that you want to proceed?", vbQuestion + vbYesNo, "SAR Calculator")
            If Msg = vbYes Then

                If sender = 1 Then
                    frmSrchRad.Close()
                    frmSrchRad.Dispose()
                End If

                If sender = 2 Then
                    frmNWM.Close()
                    frmNWM.Dispose()
                End If

                ' These forms are closed for every caller, whichever of them was actually open.
                frmCoords.Close()
                frmCoords.Dispose()
                frmTSC.Dispose()
                frmTSCM.Dispose()
                frmAirSearch.Close()
                frmAirSearch.Dispose()
                frmVSLsearch.Close()
                frmVSLsearch.Dispose()
                CheckWizard = True
            Else
                CheckWizard = False
            End If
        Else
            CheckWizard = True
        End If
        Return CheckWizard
    End Function

    ''' <summary>
    ''' Sets the mask and tooltip of a date-time box to day-first, month-first or year-first order
    ''' to match the culture's short date pattern. SARC_DTG records the order: 1 day-first, 2
    ''' month-first, 3 year-first.
    ''' </summary>
    Public Sub FormatLKP(ByVal obj As MaskedTextBox, ByVal tt As ToolTip)
        Dim ThisCultureInfo As CultureInfo = CultureInfo.CurrentCulture
        Dim shortDatePattern As String
        shortDatePattern = ThisCultureInfo.DateTimeFormat.ShortDatePattern

        ' An unlisted pattern leaves the mask unchanged and keeps the previous TTstring and
        ' SARC_DTG.
        Select Case shortDatePattern
            Case "d/MM/yyyy"
                ' A two-digit-year culture still gets a four-digit year. The 9 allows a one-digit
                ' hour, so "5:30" is accepted as well as "05:30".
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d/MM/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d/M/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d/M/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd/MM/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd/MM/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d MMM yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d.M.yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d-M-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d-MM-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd-MMM-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd-MM-yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd-MMMM-yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "MM/dd/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "MM/dd/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "M/d/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "M/d/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "MMM-dd-yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "MMM-dd-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "yyyy-MMM-dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yyyy-MM-dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yy/MM/dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yyyy/MM/dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yyyy MMM d"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

        End Select
        tt.SetToolTip(obj, TTstring)

    End Sub

    ''' <summary>
    ''' Uses the same 1, 2 and 3 codes as SARC_DTG. A pattern not listed keeps the previous value.
    ''' </summary>
    Public Sub SetShortDate()
        Dim ThisCultureInfo As CultureInfo = CultureInfo.CurrentCulture
        Dim shortDatePattern As String
        shortDatePattern = ThisCultureInfo.DateTimeFormat.ShortDatePattern

        Select Case shortDatePattern
            Case "d/MM/yyyy", "d/MM/yy", "d/M/yy", "d/M/yyyy", "dd/MM/yy", _
                "dd/MM/yyyy", "d MMM yyyy", "d.M.yy", "dd-MMM-yy", "dd-MMM-yy", "dd-MMMM-yyyy"
                ShortDateFormat = 1

            Case "MM/dd/yy", "MM/dd/yyyy", "M/d/yyyy", "M/d/yy", "MMM-dd-yyyy", "MMM-dd-yy"
                ShortDateFormat = 2

            Case "yyyy-MMM-dd", "yyyy-MM-dd", "yy/MM/dd", "yyyy/MM/dd"
                ShortDateFormat = 3

        End Select

    End Sub

End Module
