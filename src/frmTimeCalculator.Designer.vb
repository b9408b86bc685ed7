<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimeCalculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeCalculator))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbUTC = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnNowTo = New System.Windows.Forms.Button()
        Me.btnNowFrom = New System.Windows.Forms.Button()
        Me.chkUnit = New System.Windows.Forms.CheckBox()
        Me.rbMinute = New System.Windows.Forms.RadioButton()
        Me.rbHour = New System.Windows.Forms.RadioButton()
        Me.rbDay = New System.Windows.Forms.RadioButton()
        Me.rbWeek = New System.Windows.Forms.RadioButton()
        Me.rbMonth = New System.Windows.Forms.RadioButton()
        Me.rbYear = New System.Windows.Forms.RadioButton()
        Me.cmbMin2 = New System.Windows.Forms.ComboBox()
        Me.cmbMin = New System.Windows.Forms.ComboBox()
        Me.cmbHr2 = New System.Windows.Forms.ComboBox()
        Me.cmbHr = New System.Windows.Forms.ComboBox()
        Me.DT2 = New System.Windows.Forms.DateTimePicker()
        Me.DT1 = New System.Windows.Forms.DateTimePicker()
        Me.lblAnswer = New System.Windows.Forms.Label()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbUTC)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnClear)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.btnCopy)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnNowTo)
        Me.GroupBox1.Controls.Add(Me.btnNowFrom)
        Me.GroupBox1.Controls.Add(Me.chkUnit)
        Me.GroupBox1.Controls.Add(Me.rbMinute)
        Me.GroupBox1.Controls.Add(Me.rbHour)
        Me.GroupBox1.Controls.Add(Me.rbDay)
        Me.GroupBox1.Controls.Add(Me.rbWeek)
        Me.GroupBox1.Controls.Add(Me.rbMonth)
        Me.GroupBox1.Controls.Add(Me.rbYear)
        Me.GroupBox1.Controls.Add(Me.cmbMin2)
        Me.GroupBox1.Controls.Add(Me.cmbMin)
        Me.GroupBox1.Controls.Add(Me.cmbHr2)
        Me.GroupBox1.Controls.Add(Me.cmbHr)
        Me.GroupBox1.Controls.Add(Me.DT2)
        Me.GroupBox1.Controls.Add(Me.DT1)
        Me.GroupBox1.Controls.Add(Me.lblAnswer)
        Me.GroupBox1.Controls.Add(Me.btnCalc)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(388, 331)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmbUTC
        '
        Me.cmbUTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUTC.FormattingEnabled = True
        Me.cmbUTC.Items.AddRange(New Object() {"Local (computer)", "UTC"})
        Me.cmbUTC.Location = New System.Drawing.Point(140, 14)
        Me.cmbUTC.Name = "cmbUTC"
        Me.cmbUTC.Size = New System.Drawing.Size(150, 21)
        Me.cmbUTC.TabIndex = 1
        Me.cmbUTC.Text = "UTC"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Time Zone (Now):"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(18, 266)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(57, 28)
        Me.btnClear.TabIndex = 9
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 144)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(218, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Calculation preciseness (round to base level):"
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.Location = New System.Drawing.Point(311, 266)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(57, 28)
        Me.btnCopy.TabIndex = 12
        Me.btnCopy.Text = "Export"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(290, 107)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "min"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(290, 60)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "min"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(220, 107)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "hr"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(220, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "hr"
        '
        'btnNowTo
        '
        Me.btnNowTo.Location = New System.Drawing.Point(325, 100)
        Me.btnNowTo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNowTo.Name = "btnNowTo"
        Me.btnNowTo.Size = New System.Drawing.Size(43, 25)
        Me.btnNowTo.TabIndex = 11
        Me.btnNowTo.Text = "Now"
        Me.btnNowTo.UseVisualStyleBackColor = True
        '
        'btnNowFrom
        '
        Me.btnNowFrom.Location = New System.Drawing.Point(325, 53)
        Me.btnNowFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNowFrom.Name = "btnNowFrom"
        Me.btnNowFrom.Size = New System.Drawing.Size(43, 25)
        Me.btnNowFrom.TabIndex = 10
        Me.btnNowFrom.Text = "Now"
        Me.btnNowFrom.UseVisualStyleBackColor = True
        '
        'chkUnit
        '
        Me.chkUnit.AutoSize = True
        Me.chkUnit.Location = New System.Drawing.Point(84, 239)
        Me.chkUnit.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUnit.Name = "chkUnit"
        Me.chkUnit.Size = New System.Drawing.Size(176, 17)
        Me.chkUnit.TabIndex = 35
        Me.chkUnit.Text = "Show result in selected unit only"
        Me.chkUnit.UseVisualStyleBackColor = True
        '
        'rbMinute
        '
        Me.rbMinute.AutoSize = True
        Me.rbMinute.Checked = True
        Me.rbMinute.Location = New System.Drawing.Point(244, 202)
        Me.rbMinute.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMinute.Name = "rbMinute"
        Me.rbMinute.Size = New System.Drawing.Size(62, 17)
        Me.rbMinute.TabIndex = 34
        Me.rbMinute.TabStop = True
        Me.rbMinute.Text = "Minutes"
        Me.rbMinute.UseVisualStyleBackColor = True
        '
        'rbHour
        '
        Me.rbHour.AutoSize = True
        Me.rbHour.Location = New System.Drawing.Point(140, 202)
        Me.rbHour.Margin = New System.Windows.Forms.Padding(4)
        Me.rbHour.Name = "rbHour"
        Me.rbHour.Size = New System.Drawing.Size(52, 17)
        Me.rbHour.TabIndex = 33
        Me.rbHour.Text = "Hours"
        Me.rbHour.UseVisualStyleBackColor = True
        '
        'rbDay
        '
        Me.rbDay.AutoSize = True
        Me.rbDay.Location = New System.Drawing.Point(56, 202)
        Me.rbDay.Margin = New System.Windows.Forms.Padding(4)
        Me.rbDay.Name = "rbDay"
        Me.rbDay.Size = New System.Drawing.Size(49, 17)
        Me.rbDay.TabIndex = 31
        Me.rbDay.Text = "Days"
        Me.rbDay.UseVisualStyleBackColor = True
        '
        'rbWeek
        '
        Me.rbWeek.AutoSize = True
        Me.rbWeek.Location = New System.Drawing.Point(244, 173)
        Me.rbWeek.Margin = New System.Windows.Forms.Padding(4)
        Me.rbWeek.Name = "rbWeek"
        Me.rbWeek.Size = New System.Drawing.Size(56, 17)
        Me.rbWeek.TabIndex = 32
        Me.rbWeek.Text = "Weeks"
        Me.rbWeek.UseVisualStyleBackColor = True
        '
        'rbMonth
        '
        Me.rbMonth.AutoSize = True
        Me.rbMonth.Location = New System.Drawing.Point(140, 173)
        Me.rbMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMonth.Name = "rbMonth"
        Me.rbMonth.Size = New System.Drawing.Size(60, 17)
        Me.rbMonth.TabIndex = 31
        Me.rbMonth.Text = "Months"
        Me.rbMonth.UseVisualStyleBackColor = True
        '
        'rbYear
        '
        Me.rbYear.AutoSize = True
        Me.rbYear.Location = New System.Drawing.Point(56, 173)
        Me.rbYear.Margin = New System.Windows.Forms.Padding(4)
        Me.rbYear.Name = "rbYear"
        Me.rbYear.Size = New System.Drawing.Size(52, 17)
        Me.rbYear.TabIndex = 30
        Me.rbYear.Text = "Years"
        Me.rbYear.UseVisualStyleBackColor = True
        '
        'cmbMin2
        '
        Me.cmbMin2.FormattingEnabled = True
        Me.cmbMin2.Location = New System.Drawing.Point(248, 99)
        Me.cmbMin2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMin2.MaxLength = 2
        Me.cmbMin2.Name = "cmbMin2"
        Me.cmbMin2.Size = New System.Drawing.Size(42, 21)
        Me.cmbMin2.TabIndex = 7
        '
        'cmbMin
        '
        Me.cmbMin.FormattingEnabled = True
        Me.cmbMin.Location = New System.Drawing.Point(248, 55)
        Me.cmbMin.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMin.MaxLength = 2
        Me.cmbMin.Name = "cmbMin"
        Me.cmbMin.Size = New System.Drawing.Size(42, 21)
        Me.cmbMin.TabIndex = 4
        '
        'cmbHr2
        '
        Me.cmbHr2.FormattingEnabled = True
        Me.cmbHr2.Location = New System.Drawing.Point(178, 100)
        Me.cmbHr2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbHr2.MaxLength = 2
        Me.cmbHr2.Name = "cmbHr2"
        Me.cmbHr2.Size = New System.Drawing.Size(42, 21)
        Me.cmbHr2.TabIndex = 6
        '
        'cmbHr
        '
        Me.cmbHr.FormattingEnabled = True
        Me.cmbHr.Location = New System.Drawing.Point(178, 53)
        Me.cmbHr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbHr.MaxLength = 2
        Me.cmbHr.Name = "cmbHr"
        Me.cmbHr.Size = New System.Drawing.Size(42, 21)
        Me.cmbHr.TabIndex = 3
        '
        'DT2
        '
        Me.DT2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DT2.Location = New System.Drawing.Point(67, 101)
        Me.DT2.Margin = New System.Windows.Forms.Padding(4)
        Me.DT2.Name = "DT2"
        Me.DT2.Size = New System.Drawing.Size(89, 18)
        Me.DT2.TabIndex = 5
        '
        'DT1
        '
        Me.DT1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DT1.Location = New System.Drawing.Point(67, 55)
        Me.DT1.Margin = New System.Windows.Forms.Padding(4)
        Me.DT1.Name = "DT1"
        Me.DT1.Size = New System.Drawing.Size(89, 18)
        Me.DT1.TabIndex = 2
        '
        'lblAnswer
        '
        Me.lblAnswer.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnswer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAnswer.Location = New System.Drawing.Point(7, 295)
        Me.lblAnswer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(374, 32)
        Me.lblAnswer.TabIndex = 23
        Me.lblAnswer.Text = "Result"
        Me.lblAnswer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(84, 265)
        Me.btnCalc.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(220, 29)
        Me.btnCalc.TabIndex = 8
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 102)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 57)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From:"
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(152, 26)
        '
        'mnuTopMost
        '
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Size = New System.Drawing.Size(151, 22)
        Me.mnuTopMost.Text = "Always on Top"
        '
        'frmTimeCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(405, 343)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmTimeCalculator"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Difference Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents lblAnswer As System.Windows.Forms.Label
    Friend WithEvents cmbMin2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHr2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHr As System.Windows.Forms.ComboBox
    Friend WithEvents DT2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DT1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbWeek As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonth As System.Windows.Forms.RadioButton
    Friend WithEvents rbYear As System.Windows.Forms.RadioButton
    Friend WithEvents btnNowTo As System.Windows.Forms.Button
    Friend WithEvents btnNowFrom As System.Windows.Forms.Button
    Friend WithEvents chkUnit As System.Windows.Forms.CheckBox
    Friend WithEvents rbMinute As System.Windows.Forms.RadioButton
    Friend WithEvents rbHour As System.Windows.Forms.RadioButton
    Friend WithEvents rbDay As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents cmbUTC As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
End Class
