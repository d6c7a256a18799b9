Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rTypeBilling As System.Windows.Forms.RadioButton
    Friend WithEvents rTypePrinter As System.Windows.Forms.RadioButton
    Friend WithEvents rTypeUser As System.Windows.Forms.RadioButton
    Friend WithEvents rTypeDate As System.Windows.Forms.RadioButton
    Friend WithEvents rRangeYear As System.Windows.Forms.RadioButton
    Friend WithEvents rRangeWeek As System.Windows.Forms.RadioButton
    Friend WithEvents rRangeToday As System.Windows.Forms.RadioButton
    Friend WithEvents rRangeSpecify As System.Windows.Forms.RadioButton
    Friend WithEvents rRangeAll As System.Windows.Forms.RadioButton
    Friend WithEvents rRangeMonth As System.Windows.Forms.RadioButton
    Friend WithEvents dateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents rStyleDetail As System.Windows.Forms.RadioButton
    Friend WithEvents rStyleSummary As System.Windows.Forms.RadioButton
    Friend WithEvents fileSpecify As System.Windows.Forms.CheckBox
    Friend WithEvents fileCurrent As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.fileSpecify = New System.Windows.Forms.CheckBox
        Me.fileCurrent = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rStyleDetail = New System.Windows.Forms.RadioButton
        Me.rStyleSummary = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dateTo = New System.Windows.Forms.DateTimePicker
        Me.dateFrom = New System.Windows.Forms.DateTimePicker
        Me.rRangeYear = New System.Windows.Forms.RadioButton
        Me.rRangeWeek = New System.Windows.Forms.RadioButton
        Me.rRangeMonth = New System.Windows.Forms.RadioButton
        Me.rRangeToday = New System.Windows.Forms.RadioButton
        Me.rRangeSpecify = New System.Windows.Forms.RadioButton
        Me.rRangeAll = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rTypeBilling = New System.Windows.Forms.RadioButton
        Me.rTypePrinter = New System.Windows.Forms.RadioButton
        Me.rTypeUser = New System.Windows.Forms.RadioButton
        Me.rTypeDate = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(384, 312)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 24)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Generate Report"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(16, 312)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 24)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Exit"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(480, 288)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.fileSpecify)
        Me.TabPage1.Controls.Add(Me.fileCurrent)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(472, 262)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Log Options"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(48, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 144)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Log files"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(280, 88)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 24)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Clear"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Remove"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(280, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Add"
        '
        'ListBox1
        '
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Location = New System.Drawing.Point(16, 24)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(256, 108)
        Me.ListBox1.TabIndex = 0
        '
        'fileSpecify
        '
        Me.fileSpecify.Location = New System.Drawing.Point(16, 56)
        Me.fileSpecify.Name = "fileSpecify"
        Me.fileSpecify.Size = New System.Drawing.Size(360, 16)
        Me.fileSpecify.TabIndex = 1
        Me.fileSpecify.Text = "Specify additional log files to include in this report (advanced)"
        '
        'fileCurrent
        '
        Me.fileCurrent.Checked = True
        Me.fileCurrent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.fileCurrent.Location = New System.Drawing.Point(16, 24)
        Me.fileCurrent.Name = "fileCurrent"
        Me.fileCurrent.Size = New System.Drawing.Size(392, 16)
        Me.fileCurrent.TabIndex = 0
        Me.fileCurrent.Text = "Include the current Printer Guardian log file in this report (recommended)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(472, 262)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Report Options"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rStyleDetail)
        Me.GroupBox4.Controls.Add(Me.rStyleSummary)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 88)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Report Style"
        '
        'rStyleDetail
        '
        Me.rStyleDetail.Checked = True
        Me.rStyleDetail.Location = New System.Drawing.Point(16, 24)
        Me.rStyleDetail.Name = "rStyleDetail"
        Me.rStyleDetail.Size = New System.Drawing.Size(64, 24)
        Me.rStyleDetail.TabIndex = 1
        Me.rStyleDetail.TabStop = True
        Me.rStyleDetail.Text = "Detail"
        '
        'rStyleSummary
        '
        Me.rStyleSummary.Location = New System.Drawing.Point(16, 48)
        Me.rStyleSummary.Name = "rStyleSummary"
        Me.rStyleSummary.Size = New System.Drawing.Size(72, 24)
        Me.rStyleSummary.TabIndex = 0
        Me.rStyleSummary.Text = "Summary"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.dateTo)
        Me.GroupBox3.Controls.Add(Me.dateFrom)
        Me.GroupBox3.Controls.Add(Me.rRangeYear)
        Me.GroupBox3.Controls.Add(Me.rRangeWeek)
        Me.GroupBox3.Controls.Add(Me.rRangeMonth)
        Me.GroupBox3.Controls.Add(Me.rRangeToday)
        Me.GroupBox3.Controls.Add(Me.rRangeSpecify)
        Me.GroupBox3.Controls.Add(Me.rRangeAll)
        Me.GroupBox3.Location = New System.Drawing.Point(208, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 232)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Report Range"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(128, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "to"
        '
        'dateTo
        '
        Me.dateTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateTo.Location = New System.Drawing.Point(152, 176)
        Me.dateTo.Name = "dateTo"
        Me.dateTo.Size = New System.Drawing.Size(88, 20)
        Me.dateTo.TabIndex = 7
        '
        'dateFrom
        '
        Me.dateFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateFrom.Location = New System.Drawing.Point(32, 176)
        Me.dateFrom.Name = "dateFrom"
        Me.dateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dateFrom.TabIndex = 6
        '
        'rRangeYear
        '
        Me.rRangeYear.Location = New System.Drawing.Point(16, 120)
        Me.rRangeYear.Name = "rRangeYear"
        Me.rRangeYear.Size = New System.Drawing.Size(136, 16)
        Me.rRangeYear.TabIndex = 5
        Me.rRangeYear.Text = "Year to date"
        '
        'rRangeWeek
        '
        Me.rRangeWeek.Location = New System.Drawing.Point(16, 72)
        Me.rRangeWeek.Name = "rRangeWeek"
        Me.rRangeWeek.Size = New System.Drawing.Size(136, 16)
        Me.rRangeWeek.TabIndex = 4
        Me.rRangeWeek.Text = "Week to date"
        '
        'rRangeMonth
        '
        Me.rRangeMonth.Location = New System.Drawing.Point(16, 96)
        Me.rRangeMonth.Name = "rRangeMonth"
        Me.rRangeMonth.Size = New System.Drawing.Size(136, 16)
        Me.rRangeMonth.TabIndex = 3
        Me.rRangeMonth.Text = "Month to date"
        '
        'rRangeToday
        '
        Me.rRangeToday.Location = New System.Drawing.Point(16, 48)
        Me.rRangeToday.Name = "rRangeToday"
        Me.rRangeToday.Size = New System.Drawing.Size(136, 16)
        Me.rRangeToday.TabIndex = 2
        Me.rRangeToday.Text = "Today"
        '
        'rRangeSpecify
        '
        Me.rRangeSpecify.Location = New System.Drawing.Point(16, 144)
        Me.rRangeSpecify.Name = "rRangeSpecify"
        Me.rRangeSpecify.Size = New System.Drawing.Size(136, 16)
        Me.rRangeSpecify.TabIndex = 1
        Me.rRangeSpecify.Text = "Specific dates:"
        '
        'rRangeAll
        '
        Me.rRangeAll.Checked = True
        Me.rRangeAll.Location = New System.Drawing.Point(16, 24)
        Me.rRangeAll.Name = "rRangeAll"
        Me.rRangeAll.Size = New System.Drawing.Size(136, 16)
        Me.rRangeAll.TabIndex = 0
        Me.rRangeAll.TabStop = True
        Me.rRangeAll.Text = "All dates"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rTypeBilling)
        Me.GroupBox2.Controls.Add(Me.rTypePrinter)
        Me.GroupBox2.Controls.Add(Me.rTypeUser)
        Me.GroupBox2.Controls.Add(Me.rTypeDate)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 136)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Group By"
        '
        'rTypeBilling
        '
        Me.rTypeBilling.Location = New System.Drawing.Point(16, 96)
        Me.rTypeBilling.Name = "rTypeBilling"
        Me.rTypeBilling.Size = New System.Drawing.Size(104, 16)
        Me.rTypeBilling.TabIndex = 3
        Me.rTypeBilling.Text = "Billing Code"
        '
        'rTypePrinter
        '
        Me.rTypePrinter.Location = New System.Drawing.Point(16, 72)
        Me.rTypePrinter.Name = "rTypePrinter"
        Me.rTypePrinter.Size = New System.Drawing.Size(96, 16)
        Me.rTypePrinter.TabIndex = 2
        Me.rTypePrinter.Text = "Printer"
        '
        'rTypeUser
        '
        Me.rTypeUser.Location = New System.Drawing.Point(16, 48)
        Me.rTypeUser.Name = "rTypeUser"
        Me.rTypeUser.Size = New System.Drawing.Size(96, 16)
        Me.rTypeUser.TabIndex = 1
        Me.rTypeUser.Text = "User"
        '
        'rTypeDate
        '
        Me.rTypeDate.Checked = True
        Me.rTypeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rTypeDate.Location = New System.Drawing.Point(16, 24)
        Me.rTypeDate.Name = "rTypeDate"
        Me.rTypeDate.Size = New System.Drawing.Size(96, 16)
        Me.rTypeDate.TabIndex = 0
        Me.rTypeDate.TabStop = True
        Me.rTypeDate.Text = "Date"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(472, 262)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "About"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(432, 56)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Have a comment or a suggestion for the next version of Printer Guardian?  Is ther" & _
        "e a particular report that you would like to see included?  Please give us feedb" & _
        "ack at our help desk.  Just click the link above, or visit www.reportvendor." & _
        "example."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 40)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(304, 24)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.reportvendor.example"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Printer Guardian is a trademark of Garmetra Software."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(424, 64)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Copyright (c) 2004 Garmetra Software.  All Rights Reserved.  This computer progr" & _
        "am is protected by copyright law and international treaties. Unauthorized reprod" & _
        "uction or distribution of this program, or any portion of it, may result in seve" & _
        "re civil and criminal penalties, and will be prosecuted to the maximum extent po" & _
        "ssible under the law."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Printer Guardian Report Manager"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(496, 349)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Printer Guardian™ Report Manager"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
