<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test opens frmMain on its own, and any dialog or message box it raises goes through
''' Harness.Answer, which answers every new visible window it finds in Application.OpenForms.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Sub AdministratorStartOpensMainWindowOnReportOptions()
        ' The test expects the account running it to be reported as administrator by isPGAdmin;
        ' otherwise it fails here, before account.main opens anything.
        Assert.True(account.isPGAdmin())
        Dim tab As Integer = -1
        ' account.main runs inside Answer, so the first window it shows comes to the lambda, which
        ' reads the selected tab before closing it; the expected starting tab is index 1.
        Harness.Answer(AddressOf account.main,
            Sub(window)
                tab = CType(window, frmMain).TabControl1.SelectedIndex
                window.Close()
            End Sub)
        Assert.Equal(1, tab)
    End Sub

    <Fact>
    Sub AddLogFilesOnlyWhileSpecifiedAndOnce()
        Using form As New frmMain
            form.Show()
            form.TabControl1.SelectedIndex = 0
            ' GroupBox1 is expected to follow fileSpecify: disabled at first, enabled once it is
            ' checked, and disabled again at the end.
            Assert.False(form.GroupBox1.Enabled)
            form.fileSpecify.Checked = True
            Assert.True(form.GroupBox1.Enabled)
            Dim log As String = Harness.NewLog("ann")
            Dim other As String = Harness.NewLog("bob")
            ' Each click opens a file dialog that ChooseFile fills with both quoted paths. The
            ' first click adds both files, and the second finds each already listed, so two
            ' duplicate messages arrive in list order and the list keeps one copy of each file.
            Dim messages As List(Of String) = Harness.Answer(
                Sub()
                    form.Button1.PerformClick()
                    form.Button1.PerformClick()
                End Sub, Harness.ChooseFile("""" & log & """ """ & other & """"))
            Assert.Equal({log, other}, form.ListBox1.Items.Cast(Of String)())
            Assert.Equal({log, other}.Select(Function(file) "The file " & file & " is already in the list.  It cannot be added more than once."), messages)
            form.fileSpecify.Checked = False
            Assert.False(form.GroupBox1.Enabled)
        End Using
    End Sub

    <Fact>
    Sub RemoveAndClearLogFiles()
        Using form As New frmMain
            form.Show()
            form.TabControl1.SelectedIndex = 0
            form.fileSpecify.Checked = True
            form.ListBox1.Items.AddRange({"a.pgl", "b.pgl", "c.pgl"})
            ' With nothing selected, Button2 is expected only to show a message. Once index 1
            ' ("b.pgl") is selected it removes just that item, and Button6 then empties the list.
            Assert.Equal({"You must first select a file to remove."}, Harness.Answer(AddressOf form.Button2.PerformClick))
            form.ListBox1.SelectedIndex = 1
            form.Button2.PerformClick()
            Assert.Equal({"a.pgl", "c.pgl"}, form.ListBox1.Items.Cast(Of String)())
            form.Button6.PerformClick()
            Assert.Empty(form.ListBox1.Items)
        End Using
    End Sub

    <Fact>
    Sub PickingADateSelectsSpecificDatesAndExitCloses()
        ' No Using block here, because Button4 is expected to close and dispose the form itself,
        ' as the last assertion checks.
        Dim form As New frmMain
        form.Show()
        ' Changing either date picker is expected to select rRangeSpecify, even after rRangeAll
        ' was checked in between.
        form.dateFrom.Value = Date.Today.AddDays(-3)
        Assert.True(form.rRangeSpecify.Checked)
        form.rRangeAll.Checked = True
        form.dateTo.Value = Date.Today.AddDays(-1)
        Assert.True(form.rRangeSpecify.Checked)
        form.Button4.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
