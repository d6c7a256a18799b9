Imports System.Reflection

''' <summary>
''' Drives the program's modal windows as a user would: a WinForms timer, ticking inside the modal
''' loop, hands each window that opens to the test (or closes it when the test gives no answer), and
''' records and closes each message box.
''' </summary>
Friend Module Harness

    Function Answer(ByVal action As Action, Optional ByVal answerWindow As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim before As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim seen As New HashSet(Of Form)(before)
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each window As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        ' A window left open past the deadline is closed, so a broken job fails instead of hanging.
                        If Date.Now > deadline AndAlso Not before.Contains(window) Then window.Close()
                        If Not window.Visible OrElse Not seen.Add(window) Then Continue For
                        Dim text As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If text IsNot Nothing Then
                            messages.Add(CStr(text.GetValue(window)))
                            window.Close()
                        ElseIf answerWindow IsNot Nothing Then
                            answerWindow(window)
                        Else
                            window.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    ''' <summary>Picks the file, or the quoted files, in an open-file dialog.</summary>
    Function ChooseFile(ByVal names As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = names
                   ' Clicked after this tick, so a message box that the click opens is answered too.
                   dialog.BeginInvoke(New Action(AddressOf CType(dialog.AcceptButton, Button).PerformClick))
               End Sub
    End Function

    ''' <summary>Writes a print-job log with a job today for each user named.</summary>
    Function NewLog(ByVal ParamArray users() As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".pgl")
        Dim jobs As IEnumerable(Of XElement) = users.Select(
            Function(user) New XElement("JOB", New XElement("DATE", Date.Now.ToString("s")), New XElement("USER", user),
                New XElement("PRINTER", "Printer-" & user), New XElement("BILLINGCODE", "B1"), New XElement("DOCUMENT", user & ".doc"), New XElement("PAGES", 2)))
        Call New XElement("PRINTJOB", jobs).Save(path)
        Return path
    End Function

End Module
