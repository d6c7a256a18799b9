' Collects report options and a set of XML log files, then builds a Crystal Reports record filter
' and grouping formula, loads the logs into one DataSet and shows the result in a modal viewer
' form. The radio buttons and date pickers only record choices. Button3_Click reads all of them at
' once when the report is requested. The list box of log paths is kept by the add, remove and
' clear buttons, and fileSpecify enables or disables that part of the form.
Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens on the second tab.
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim report As New frmReport

        report.ShowDialog()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim report As New frmReport
        Dim detailRpt As New crDetail
        Dim summaryRpt As New crCategory
        Dim groupBy As String
        ' fGroup's text becomes a reference to another formula, so one report layout can group by
        ' date, printer, user or billing code.
        If rTypeDate.Checked Then groupBy = "{@fDate}"
        If rTypePrinter.Checked Then groupBy = "{@fPrinterName}"
        If rTypeUser.Checked Then groupBy = "{@fUser}"
        If rTypeBilling.Checked Then groupBy = "{@fBillingCode}"
        Dim recordRange As String
        ' An empty selection formula applies no filter, so every loaded record is reported.
        If rRangeAll.Checked Then recordRange = ""
        If rRangeToday.Checked Then recordRange = "{@fDate} = CurrentDate"
        If rRangeWeek.Checked Then recordRange = "{@fDate} in WeekToDateFromSun"
        If rRangeMonth.Checked Then recordRange = "{@fDate} in MonthToDate"
        If rRangeYear.Checked Then recordRange = "{@fDate} in YearToDate"
        ' The doubled quotes put literal quote marks around each date, giving a formula such as
        ' {@fDate} >= DateValue("date") and {@fDate} <= DateValue("date"), with both dates taken
        ' from dateFrom and dateTo.
        If rRangeSpecify.Checked Then recordRange = "{@fDate} >= DateValue(""" + dateFrom.Value.ToShortDateString + """" + ") and {@fDate} <= DateValue(" + """" + dateTo.Value.ToShortDateString + """" + ")"
        ' Both reports get the same filter and grouping, so switching style doesn't change which
        ' records appear.
        summaryRpt.DataDefinition.RecordSelectionFormula = recordRange
        detailRpt.DataDefinition.RecordSelectionFormula = recordRange
        summaryRpt.DataDefinition.FormulaFields("fGroup").Text = groupBy
        detailRpt.DataDefinition.FormulaFields("fGroup").Text = groupBy
        If rStyleDetail.Checked Then report.CrystalReportViewer1.ReportSource = detailRpt
        ' The summary style also hides the viewer's group tree, which the detail style keeps.
        If rStyleSummary.Checked Then
            report.CrystalReportViewer1.ReportSource = summaryRpt
            report.CrystalReportViewer1.DisplayGroupTree = False
        End If
        ' Every selected file and the current log are read into this one DataSet, so their records
        ' are combined in a single report.
        Dim readXML As New DataSet("PRINTJOB")
        Dim i As Integer

        If fileSpecify.Checked = True Then
            For i = 0 To ListBox1.Items.Count - 1
                Try
                    ' If a file can't be read, a message names it and the loop goes on to the next
                    ' file.
                    readXML.ReadXml(ListBox1.Items.Item(i))
                Catch
                    MsgBox("Error opening the log " + ListBox1.Items.Item(i) + ".")
                End Try
            Next
        End If

        If fileCurrent.Checked = True Then
            Dim currentLogLocation As String
            Dim regKey As Microsoft.Win32.RegistryKey
            Dim regPath As String = "Software\Garmetra Software\Printer Guardian XP\LoggerSettings"

            ' The key is opened read-only under HKEY_LOCAL_MACHINE. A missing Path value gives an
            ' empty string, which makes the copy below fail.
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(regPath, False)
            If Not regKey Is Nothing Then
                currentLogLocation = CStr(regKey.GetValue("Path", ""))
                regKey.Close()
                Try
                    ' The live log is not parsed directly. It is copied to a sibling ".rpt" file,
                    ' and that copy is read instead.
                    FileCopy(currentLogLocation, currentLogLocation + ".rpt")
                    Try
                        readXML.ReadXml(currentLogLocation + ".rpt")
                    Finally
                        Kill(currentLogLocation + ".rpt")
                    End Try
                Catch
                    MsgBox("Error opening the default log.")
                End Try
            Else
                MsgBox("Error opening the default log.")
            End If
        End If

        summaryRpt.SetDataSource(readXML)
        detailRpt.SetDataSource(readXML)

        ' HasChanges is used as the test for whether any rows were loaded. Either way, the viewer
        ' and both reports are disposed afterwards.
        If readXML.HasChanges = False Then
            MsgBox("No data has been loaded.  Cannot generate report.", MsgBoxStyle.OKOnly, "Error")
        Else
            report.ShowDialog()
        End If
        report.Dispose()
        summaryRpt.Dispose()
        detailRpt.Dispose()
    End Sub

    ''' <summary>
    ''' Changing either date picker selects the custom range, so a picked date always takes effect.
    ''' </summary>
    Private Sub dateFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateFrom.ValueChanged
        rRangeSpecify.Checked = True
    End Sub

    Private Sub dateTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateTo.ValueChanged
        rRangeSpecify.Checked = True
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub fileSpecify_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fileSpecify.CheckedChanged
        ' The file list controls are usable only while specific files are chosen.
        GroupBox1.Enabled = fileSpecify.Checked
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim opendlg As New OpenFileDialog
        Dim errString As String

        opendlg.DefaultExt = "pgl"
        opendlg.Filter = "Printer Guardian Logs|*.pgl"
        opendlg.Multiselect = True
        opendlg.ShowDialog()
        ' Cancelling the dialog leaves FileNames empty, so nothing is added.
        If opendlg.FileNames.Length > 0 Then
            For Each fileName As String In opendlg.FileNames
                ' Duplicates are caught by an exact string match. A duplicate is reported, and the
                ' other chosen files are still added.
                If ListBox1.Items.IndexOf(fileName) = -1 Then
                    ListBox1.Items.Add(fileName)
                Else
                    errString = "The file " + fileName + " is already in the list.  It cannot be added more than once."
                    MsgBox(errString, MsgBoxStyle.OKOnly, "Error")
                End If
            Next
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' SelectedIndex is -1 when nothing is selected.
        If ListBox1.SelectedIndex > -1 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Else
            MsgBox("You must first select a file to remove.", MsgBoxStyle.OKOnly, "Error")
        End If
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ListBox1.Items.Clear()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the link in the system's default handler.
        System.Diagnostics.Process.Start("http://www.reportvendor.example/pgapp.html")
    End Sub
End Class
