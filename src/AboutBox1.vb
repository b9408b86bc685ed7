''' <summary>
''' Fills an about dialog from the assembly's metadata at load, records the display DPI, and enables
''' the release notes button only when the notes file exists under MyPath. The info button reports
''' the runtime version, the primary screen size and the DPI captured at load.
''' </summary>
Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Horizontal DPI, set at load and stored as text so it can be appended directly to the info
    ''' message.
    ''' </summary>
    Private MyDPI As String
    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim gfx As Graphics
        Dim ApplicationTitle As String
        Dim rnotes As String

        ' A temporary Graphics object reads the form's DPI and is released straight away.
        gfx = Me.CreateGraphics()
        MyDPI = gfx.DpiX
        gfx.Dispose()

        'Set the title of the form.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ' Falls back to the assembly name without its extension, so "Calc.exe" becomes "Calc".
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        'Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.AssemblyName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LablelCompanyName.Text = My.Application.Info.CompanyName
        If STA2 Then
            TextBoxDescription.Text = "For support contact: helpdesk@northfield.example"
            LabelCopyright.Text = "Northfield Academy"
        Else
            Me.TextBoxDescription.Text = My.Application.Info.Description
        End If

        'check if release notes exist
        rnotes = MyPath + "\Documentation\Release Notes"
        ' Checked only at load, so a notes file added later stays unavailable until the dialog
        ' reopens.
        If IO.File.Exists(rnotes) Then
            btnRelease.Enabled = True
        Else
            btnRelease.Enabled = False
        End If

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim MyScreenResolution As Integer
        Dim MyVerticalResolution As Integer

        Dim myText As String

        ' Bounds covers the whole primary display, including any taskbar area.
        MyScreenResolution = Screen.PrimaryScreen.Bounds.Width
        MyVerticalResolution = Screen.PrimaryScreen.Bounds.Height
        myText = ".Net Framework version:  " + [System].Environment.Version.ToString()
        myText = myText + vbCrLf + "Screen Resolution:           " + CStr(MyScreenResolution) + " x " + CStr(MyVerticalResolution)
        myText = myText + vbCrLf + "Display DPI setting:          " + MyDPI
        MsgBox(myText, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "SAR Calculator")

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnRelease.Click

        ' Opened modally, so the about box waits until the release notes form closes.
        frmRelease.ShowDialog()

    End Sub

End Class
