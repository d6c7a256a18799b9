Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32

Public Class ReportTests

    Const LoggerSettings As String = "Software\Garmetra Software\Printer Guardian XP\LoggerSettings"

    ''' <summary>Clicks Generate Report; returns the messages shown and the viewer of the report window, if one opened, with the users of the jobs it showed.</summary>
    Private Function Generate(ByVal form As frmMain, ByRef viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer, Optional ByRef users As List(Of String) = Nothing) As List(Of String)
        ' These locals stay Nothing when no report window opens, so viewer comes back Nothing and
        ' users is left unassigned.
        Dim shown As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
        Dim rows As DataTable = Nothing
        Dim messages As List(Of String) = Harness.Answer(AddressOf form.Button3.PerformClick,
            Sub(window)
                shown = CType(window, frmReport).CrystalReportViewer1
                ' The grid is read before Close because the test later expects the viewer to be
                ' disposed; its DataSource is the first table of the data set that the viewer
                ' bound when it loaded.
                rows = CType(shown.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
                window.Close()
            End Sub)
        viewer = shown
        ' Users follow the table's row order; for example, logs holding ann and bob, then cy, give
        ' ann, bob, cy.
        If rows IsNot Nothing Then users = rows.Rows.Cast(Of DataRow)().Select(Function(row) CStr(row("USER"))).ToList()
        Return messages
    End Function

    <Fact>
    Sub DetailReportOfListedLogsGroupedByUserToday()
        Using form As New frmMain
            form.Show()
            ' Clearing fileCurrent and checking fileSpecify makes the listed logs the only source.
            ' User type and today's range are expected to give crDetail, grouped by {@fUser} and
            ' selected on the current date.
            form.fileCurrent.Checked = False
            form.fileSpecify.Checked = True
            form.ListBox1.Items.AddRange({Harness.NewLog("ann", "bob"), Harness.NewLog("cy")})
            form.rTypeUser.Checked = True
            form.rRangeToday.Checked = True
            Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
            Dim users As List(Of String) = Nothing
            ' An empty message list means the report opened without any error box.
            Assert.Empty(Generate(form, viewer, users))
            Dim report As crDetail = Assert.IsType(Of crDetail)(viewer.ReportSource)
            Assert.Equal("{@fUser}", report.DataDefinition.FormulaFields("fGroup").Text)
            Assert.Equal("{@fDate} = CurrentDate", report.DataDefinition.RecordSelectionFormula)
            Assert.True(viewer.DisplayGroupTree)
            Assert.Equal({"ann", "bob", "cy"}, users)
            Assert.True(viewer.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub SummaryReportOfCurrentLogGroupedByPrinterBetweenDates()
        ' The current log is the file named by the registry Path value; the Finally removes the
        ' key again, so later tests start without it.
        Dim log As String = Harness.NewLog("dee", "eve")
        Registry.LocalMachine.CreateSubKey(LoggerSettings).SetValue("Path", log)
        Try
            Using form As New frmMain
                form.Show()
                ' Summary style is expected to give crCategory with the group tree hidden, grouped
                ' by printer. Both dates are written into the selection formula as short date
                ' strings inside DateValue calls.
                form.rStyleSummary.Checked = True
                form.rTypePrinter.Checked = True
                form.dateFrom.Value = Date.Today.AddDays(-7)
                form.dateTo.Value = Date.Today
                Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
                Dim users As List(Of String) = Nothing
                Assert.Empty(Generate(form, viewer, users))
                Dim report As crCategory = Assert.IsType(Of crCategory)(viewer.ReportSource)
                Assert.False(viewer.DisplayGroupTree)
                Assert.Equal("{@fPrinterName}", report.DataDefinition.FormulaFields("fGroup").Text)
                Assert.Equal("{@fDate} >= DateValue(""" & Date.Today.AddDays(-7).ToShortDateString() & """) and {@fDate} <= DateValue(""" & Date.Today.ToShortDateString() & """)",
                             report.DataDefinition.RecordSelectionFormula)
                Assert.Equal({"dee", "eve"}, users)
                ' Generating is not expected to leave a .rpt file beside the log.
                Assert.False(IO.File.Exists(log & ".rpt"))
            End Using
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(LoggerSettings, False)
        End Try
    End Sub

    <Fact>
    Sub NoDataShowsMessageAndNoReport()
        ' With the key removed, the default log cannot be opened, so two messages are expected:
        ' the open error, then the no-data message.
        Registry.LocalMachine.DeleteSubKeyTree(LoggerSettings, False)
        Const noData As String = "No data has been loaded.  Cannot generate report."
        Using form As New frmMain
            form.Show()
            Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
            Assert.Equal({"Error opening the default log.", noData}, Generate(form, viewer))
            Dim broken As String = Harness.NewLog("ann")
            ' Dropping the closing tag leaves malformed XML, which is expected to give the same
            ' two messages as a missing log.
            IO.File.WriteAllText(broken, IO.File.ReadAllText(broken).Replace("</PRINTJOB>", ""))
            Registry.LocalMachine.CreateSubKey(LoggerSettings).SetValue("Path", broken)
            Assert.Equal({"Error opening the default log.", noData}, Generate(form, viewer))
            Assert.False(IO.File.Exists(broken & ".rpt"))
            Registry.LocalMachine.DeleteSubKeyTree(LoggerSettings, False)
            form.fileCurrent.Checked = False
            ' With neither the current log nor any listed logs, only the no-data message is
            ' expected.
            Assert.Equal({noData}, Generate(form, viewer))
            form.fileSpecify.Checked = True
            ' The empty log loads without error, but the broken one is named in its own message
            ' and still ends in no data. No call ever opened a report window, so viewer is still
            ' Nothing.
            form.ListBox1.Items.AddRange({Harness.NewLog(), broken})
            Assert.Equal({"Error opening the log " & broken & ".", noData}, Generate(form, viewer))
            Assert.Null(viewer)
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(CachedcrDetail))>
    <InlineData(GetType(CachedcrCategory))>
    Sub CachedReportsCreateNewLoadedLayouts(ByVal cached As Type)
        ' Two CreateReport calls on one cached wrapper are expected to return distinct reports,
        ' each loaded from the embedded layout.
        Dim source As CrystalDecisions.ReportSource.ICachedReport = CType(Activator.CreateInstance(cached), CrystalDecisions.ReportSource.ICachedReport)
        Dim first As ReportDocument = source.CreateReport()
        Dim second As ReportDocument = source.CreateReport()
        Assert.NotSame(first, second)
        For Each report As Object In {first, second}
            ' Sections come in the layout's order. Typing report as Object makes the Section6 and
            ' Section7 lookups late-bound.
            Assert.Equal({"Section1", "Section2", "Section6", "Section3", "Section7", "Section4", "Section5"},
                         CType(report.ReportDefinition.Sections, List(Of Section)).Select(Function(s) s.Name))
            Assert.Equal("Section6", report.Section6.Name)
            Assert.Equal("Section7", report.Section7.Name)
            ' The five formula fields keep the layout's order, and fGroup starts out grouping by
            ' {@fDate}.
            Assert.Equal({"fDate", "fUser", "fPrinterName", "fBillingCode", "fGroup"}, report.DataDefinition.FormulaFields.Keys)
            Assert.Equal("{@fDate}", report.DataDefinition.FormulaFields("fGroup").Text)
        Next
        ' The FormulaFields dictionary indexer throws KeyNotFoundException for a name the layout
        ' does not define.
        Assert.Throws(Of KeyNotFoundException)(Function() first.DataDefinition.FormulaFields("fMissing"))
    End Sub

End Class
