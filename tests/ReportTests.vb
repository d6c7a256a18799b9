Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32

Public Class ReportTests

    Const LoggerSettings As String = "Software\Garmetra Software\Printer Guardian XP\LoggerSettings"

    ''' <summary>Clicks Generate Report; returns the messages shown and the viewer of the report window, if one opened.</summary>
    Private Function Generate(ByVal form As frmMain, ByRef viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer) As List(Of String)
        Dim shown As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
        Dim messages As List(Of String) = Harness.Answer(AddressOf form.Button3.PerformClick,
            Sub(window)
                shown = CType(window, frmReport).CrystalReportViewer1
                window.Close()
            End Sub)
        viewer = shown
        Return messages
    End Function

    Private Function Users(ByVal viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer) As IEnumerable(Of String)
        Dim rows As DataTable = CType(viewer.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
        Return rows.Rows.Cast(Of DataRow)().Select(Function(row) CStr(row("USER")))
    End Function

    <Fact>
    Sub DetailReportOfListedLogsGroupedByUserToday()
        Using form As New frmMain
            form.Show()
            form.fileCurrent.Checked = False
            form.fileSpecify.Checked = True
            form.ListBox1.Items.AddRange({Harness.NewLog("ann", "bob"), Harness.NewLog("cy")})
            form.rTypeUser.Checked = True
            form.rRangeToday.Checked = True
            Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
            Assert.Empty(Generate(form, viewer))
            Dim report As crDetail = Assert.IsType(Of crDetail)(viewer.ReportSource)
            Assert.Equal("{@fUser}", report.DataDefinition.FormulaFields("fGroup").Text)
            Assert.Equal("{@fDate} = CurrentDate", report.DataDefinition.RecordSelectionFormula)
            Assert.True(viewer.DisplayGroupTree)
            Assert.Equal({"ann", "bob", "cy"}, Users(viewer))
        End Using
    End Sub

    <Fact>
    Sub SummaryReportOfCurrentLogGroupedByPrinterBetweenDates()
        Dim log As String = Harness.NewLog("dee", "eve")
        Registry.LocalMachine.CreateSubKey(LoggerSettings).SetValue("Path", log)
        Try
            Using form As New frmMain
                form.Show()
                form.rStyleSummary.Checked = True
                form.rTypePrinter.Checked = True
                form.dateFrom.Value = Date.Today.AddDays(-7)
                form.dateTo.Value = Date.Today
                Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
                Assert.Empty(Generate(form, viewer))
                Dim report As crCategory = Assert.IsType(Of crCategory)(viewer.ReportSource)
                Assert.False(viewer.DisplayGroupTree)
                Assert.Equal("{@fPrinterName}", report.DataDefinition.FormulaFields("fGroup").Text)
                Assert.Equal("{@fDate} >= DateValue(""" & Date.Today.AddDays(-7).ToShortDateString() & """) and {@fDate} <= DateValue(""" & Date.Today.ToShortDateString() & """)",
                             report.DataDefinition.RecordSelectionFormula)
                Assert.Equal({"dee", "eve"}, Users(viewer))
                Assert.False(IO.File.Exists(log & ".rpt"))
            End Using
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(LoggerSettings, False)
        End Try
    End Sub

    <Fact>
    Sub NoDataShowsMessageAndNoReport()
        Registry.LocalMachine.DeleteSubKeyTree(LoggerSettings, False)
        Const noData As String = "No data has been loaded.  Cannot generate report."
        Using form As New frmMain
            form.Show()
            Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = Nothing
            Assert.Equal({"Error opening the default log.", noData}, Generate(form, viewer))
            form.fileCurrent.Checked = False
            Assert.Equal({noData}, Generate(form, viewer))
            form.fileSpecify.Checked = True
            form.ListBox1.Items.Add(Harness.NewLog())
            Assert.Equal({noData}, Generate(form, viewer))
            Assert.Null(viewer)
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(CachedcrDetail))>
    <InlineData(GetType(CachedcrCategory))>
    Sub CachedReportsCreateNewLoadedLayouts(ByVal cached As Type)
        Dim source As CrystalDecisions.ReportSource.ICachedReport = CType(Activator.CreateInstance(cached), CrystalDecisions.ReportSource.ICachedReport)
        Dim first As ReportDocument = source.CreateReport()
        Dim second As ReportDocument = source.CreateReport()
        Assert.NotSame(first, second)
        For Each report As Object In {first, second}
            Assert.Equal({"Section1", "Section2", "Section6", "Section3", "Section7", "Section4", "Section5"},
                         CType(report.ReportDefinition.Sections, List(Of Section)).Select(Function(s) s.Name))
            Assert.Equal("Section6", report.Section6.Name)
            Assert.Equal("Section7", report.Section7.Name)
            Assert.Equal({"fDate", "fUser", "fPrinterName", "fBillingCode", "fGroup"}, report.DataDefinition.FormulaFields.Keys)
            Assert.Equal("{@fDate}", report.DataDefinition.FormulaFields("fGroup").Text)
        Next
        Assert.Throws(Of KeyNotFoundException)(Function() first.DataDefinition.FormulaFields("fMissing"))
    End Sub

End Class
