Imports System.Threading

''' <summary>
''' Runs every test's form work on one thread with its own message loop, as the program does, and
''' answers the modal dialogs (message boxes, input boxes, the program's dialogs) that open meanwhile.
''' </summary>
Friend Module UI
    Private ReadOnly Ready As New ManualResetEvent(False)
    Private Host As Control
    Private Thrown As Exception
    ''' <summary>The message boxes of the current Run, so far.</summary>
    Public Seen As New List(Of String)

    Public ReadOnly Property F As Search_Area_Calculator.My.MyProject.MyForms
        Get
            Return Search_Area_Calculator.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' A fresh start for each test: every form but the main menu disposed (their default instances
    ''' are made again on first use) and the wizard and preference globals at their start values.
    ''' </summary>
    Public Sub Fresh()
        Run(Sub()
                Dim forms = Search_Area_Calculator.My.MyProject.Forms
                For Each field In forms.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Dim frm = TryCast(field.GetValue(forms), Form)
                    If frm IsNot Nothing AndAlso frm IsNot F.frmMenu Then
                        frm.Dispose()
                        field.SetValue(forms, Nothing)
                    End If
                Next
                For Each dlg In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot F.frmMenu).ToList()
                    dlg.Dispose()
                Next
                F.frmMenu.Show()
                WizardActive = False
                Array.Clear(Wizard, 0, Wizard.Length)
                ClockRegion = 0
                ClockFormat = 0
                Hemi = 0
                Merid = 0
            End Sub)
    End Sub

    ''' <summary>Runs act on the UI thread. Each dialog that opens goes to onDialog, or is closed;
    ''' the texts of the message boxes come back in order.</summary>
    Public Function Run(act As Action, Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        If Host Is Nothing Then
            Dim t As New Thread(Sub()
                                    AddHandler Application.ThreadException, Sub(o, ev) Thrown = ev.Exception
                                    ' The program's folder: the tests' own, not the test host's.
                                    MyPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
                                    SARC_Map_Path = MyPath & "\SARC_Map"
                                    Host = New Control()
                                    Host.CreateControl()
                                    F.frmMenu.Show()
                                    Ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            Ready.WaitOne()
        End If
        Dim messages As New List(Of String)
        Seen = messages
        Dim failure As Exception = Nothing
        Thrown = Nothing
        Host.Invoke(Sub()
                        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler timer.Tick, Sub() Answer(messages, onDialog)
                        timer.Start()
                        Try
                            act()
                        Catch ex As Exception
                            failure = ex
                        Finally
                            timer.Stop()
                            timer.Dispose()
                        End Try
                    End Sub)
        If failure Is Nothing Then failure = Thrown
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return messages
    End Function

    ' The dialogs being answered; a dialog opened from one (a nested modal loop) is answered alone.
    Private ReadOnly Answering As New HashSet(Of Form)

    Private Sub Answer(messages As List(Of String), onDialog As Action(Of Form))
        For Each dlg As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not Answering.Contains(x)).ToList()
            Answering.Add(dlg)
            If dlg.GetType().Name = "MessageBoxForm" Then
                Dim fld = dlg.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                messages.Add(CStr(fld.GetValue(dlg)))
            End If
            ' Answered after this tick returns, so that the timer also ticks in a dialog opened from it.
            Dim answerIt As Action = Sub()
                                         Try
                                             If onDialog IsNot Nothing Then onDialog(dlg)
                                         Finally
                                             ' closed even when onDialog fails, so a failing test ends
                                             If dlg.Visible Then dlg.Close()
                                             Answering.Remove(dlg)
                                         End Try
                                     End Sub
            Host.BeginInvoke(answerIt)
        Next
    End Sub

    ''' <summary>Puts text into an input box's field and accepts it.</summary>
    Public Sub Enter(dlg As Form, text As String)
        Dim box = dlg.Controls.OfType(Of TextBox)().First()
        box.Text = text
        dlg.AcceptButton.PerformClick()
    End Sub

    ''' <summary>Clicks a dialog's button by its caption (a message box's Yes, say).</summary>
    Public Sub Click(dlg As Form, caption As String)
        dlg.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Sub

    ''' <summary>Answers a Save or Open file dialog with a path.</summary>
    Public Sub FileName(dlg As Form, path As String)
        ' A file being replaced goes first, so that no overwrite question follows.
        If dlg.Text <> "Open" AndAlso IO.File.Exists(path) Then IO.File.Delete(path)
        dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        CType(dlg.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>Types into a box (its KeyUp runs as after a key) and leaves it, so its LostFocus and Leave handlers run.</summary>
    Public Sub Type(box As Control, text As String)
        box.Focus()
        box.Text = text
        Raise(box, "OnKeyUp", New KeyEventArgs(Keys.None))
        box.FindForm().SelectNextControl(box, True, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>Runs act with the thread's culture set to name, as on a system set up that way, then puts it back.</summary>
    Public Sub InCulture(name As String, act As Action)
        Dim culture = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
        Try
            act()
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On… method.</summary>
    Public Sub Raise(ctl As Object, onMethod As String, e As EventArgs)
        ctl.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub
End Module
