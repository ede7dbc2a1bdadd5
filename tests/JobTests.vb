Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Xml
Imports Xunit

''' <summary>
''' Drives the program's jobs through its own main window, the default instance of Form1 that the
''' modules use, clicking its buttons and answering its dialogs as a user would.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' My.Forms and My.Application keep one instance for each thread, so each test gets a new Form1.
    ''' </summary>
    Private Shared Sub OnOwnThread(ByVal body As Action)
        ' An exception thrown on the worker thread would not reach the test, so it is kept here
        ' and rethrown once the thread has finished.
        Dim failure As Exception = Nothing
        Dim uiThread As New Thread(
            Sub()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ' WinForms controls and the common dialogs need a single-threaded apartment, and
        ' SetApartmentState must be called before Start.
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ' Join blocks the test until body has returned, so every click and assertion has finished
        ' before the result is checked.
        uiThread.Join()
        ' ExceptionDispatchInfo rethrows with the original stack trace, so a failed assertion
        ' inside body is reported at its own line.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Sub WithForm(ByVal body As Action(Of PRNCSV2BB.Form1))
        OnOwnThread(Sub()
                        ' Taking the form from My.MyProject.Forms rather than with New gives the
                        ' same default instance that code naming Form1 on this thread gets.
                        Dim form As PRNCSV2BB.Form1 = PRNCSV2BB.My.MyProject.Forms.Form1
                        ' Showing the form makes its buttons visible, which Button.PerformClick
                        ' needs before it will raise Click.
                        form.Show()
                        Try
                            body(form)
                        Finally
                            ' Closing in Finally ends the form even when an assertion fails, so
                            ' the thread can return.
                            form.Close()
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the button while a timer answers each modal dialog that opens, in turn: True with its
    ''' AcceptButton, False with its CancelButton; one past the answers given is cancelled where it
    ''' can be. Returns how many dialogs were answered.
    ''' </summary>
    Private Shared Function ClickAnswering(ByVal button As Button, ByVal ParamArray answers As Boolean()) As Integer
        ' Answers are used front to back, one for each dialog in the order the dialogs open.
        Dim pending As New Queue(Of Boolean)(answers)
        ' A dialog can still be listed in OpenForms on the next tick while it closes, so
        ' remembering it keeps it from being answered twice.
        Dim answered As New List(Of Form)
        ' A WinForms timer ticks through this thread's message loop, which a modal dialog keeps
        ' pumping, so ticks run while PerformClick below is blocked in ShowDialog.
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Only modal forms qualify, so the main window, shown with Show, is never picked.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(
                    Function(f) f.Modal AndAlso Not answered.Contains(f))
                If dialog Is Nothing Then Return
                answered.Add(dialog)
                ' After the queue runs out, accept is True only for a dialog without a
                ' CancelButton. With answers (True) and two dialogs, the first is accepted and the
                ' second is cancelled if it has a CancelButton.
                Dim accept As Boolean = If(pending.Count > 0, pending.Dequeue(), dialog.CancelButton Is Nothing)
                Dim answer As IButtonControl = If(accept, dialog.AcceptButton, dialog.CancelButton)
                answer.PerformClick()
            End Sub
        timer.Start()
        ' PerformClick runs the Click handler synchronously and returns only after every dialog
        ' that handler opened has closed.
        button.PerformClick()
        ' The timer is disposed only after the click returns, so it keeps ticking for every dialog
        ' the handler opens.
        timer.Dispose()
        ' Callers compare this count with what they expect, for example 0 for a button that opens
        ' no dialog.
        Return answered.Count
    End Function

    Private Shared Sub ReadCsv(ByVal form As PRNCSV2BB.Form1, ByVal ParamArray lines As String())
        ' The lines go to a new path formed by adding .csv to a fresh temporary file name.
        Dim path As String = IO.Path.GetTempFileName() & ".csv"
        File.WriteAllLines(path, lines)
        ' Presetting FileName makes the open dialog start on this file, so accepting it selects
        ' the file.
        form.OpenFileDialog1.FileName = path
        ' Exactly one dialog, the open dialog, is expected, and it is accepted.
        Assert.Equal(1, ClickAnswering(form.Button1, True))
    End Sub

    Private Shared Function Rows(ByVal form As PRNCSV2BB.Form1) As String()
        ' Each row becomes its sub-item texts joined by "|", for example "1|\\srv01\Laser1|Laser
        ' first floor", so a whole list compares as one string array.
        Return form.ListView1.Items.Cast(Of ListViewItem)().Select(
            Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    <Fact>
    Public Sub MainWindowOpensWithItsColumns()
        OnOwnThread(Sub()
                        ' Both values are set inside the tick handler and checked only after Run
                        ' returns.
                        Dim mainForm As PRNCSV2BB.Form1 = Nothing
                        Dim isDefaultInstance As Boolean
                        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler timer.Tick,
                            Sub()
                                timer.Stop()
                                ' Single fails if Run opened no Form1 or more than one.
                                mainForm = Application.OpenForms.OfType(Of PRNCSV2BB.Form1)().Single()
                                isDefaultInstance = mainForm Is PRNCSV2BB.My.MyProject.Forms.Form1
                                ' Closing the main form ends Application.Run, so the assertions
                                ' below can run.
                                mainForm.Close()
                            End Sub
                        timer.Start()
                        ' Run starts the application with no arguments as its entry point would,
                        ' showing the startup form and blocking until it closes.
                        PRNCSV2BB.My.MyProject.Application.Run(New String() {})
                        Assert.True(isDefaultInstance)
                        ' Trim ignores padding around the header texts.
                        Assert.Equal({"Nr:", "PrinterShare", "Description"}, mainForm.ListView1.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text.Trim()))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ReadCsvListsEachLineAsNumberedRow()
        WithForm(Sub(form)
                     ' Each line is a printer share and a description separated by ";".
                     ReadCsv(form, "\\srv01\Laser1;Laser first floor", "\\srv02\Color2;Colour second floor")
                     Assert.Equal({"1|\\srv01\Laser1|Laser first floor", "2|\\srv02\Color2|Colour second floor"}, Rows(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ReadCsvCancelledListsNothing()
        WithForm(Sub(form)
                     Assert.Equal(1, ClickAnswering(form.Button1, False))
                     Assert.Empty(Rows(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeleteSelectedItemsRemovesCheckedRowsOnly()
        WithForm(Sub(form)
                     ReadCsv(form, "\\s\A;a", "\\s\B;b", "\\s\C;c", "\\s\D;d")
                     ' With rows 0, 1 and 3 checked, only index 2 remains, and its number still
                     ' reads 3, so deleting does not renumber the rows.
                     For Each index In {0, 1, 3}
                         form.ListView1.Items(index).Checked = True
                     Next
                     ' This is called without ClickAnswering, so this path must open no modal
                     ' dialog or the test would block.
                     form.Button4.PerformClick()
                     Assert.Equal({"3|\\s\C|c"}, Rows(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CreateBuildingBlockWritesCheckedRowsWithChosenOptions()
        WithForm(Sub(form)
                     ' The last line has no description.
                     ReadCsv(form, "\\srv01\Laser1;Laser first floor", "\\srv01\Skip;Not exported", "\\srv02\Color2;Colour second floor", "\\srv03\Plain")
                     form.ListView1.Items(0).Checked = True
                     form.ListView1.Items(2).Checked = True
                     form.ListView1.Items(3).Checked = True
                     ' Enabled, fast connect and failover are checked, so they become "yes", while
                     ' default and wait for task are left unchecked and stay "no".
                     form.chkEnabled.Checked = True
                     form.chkFastCon.Checked = True
                     form.chkFailOver.Checked = True
                     ' These texts appear as "always" and "online" in each mapping written below.
                     form.cbbPrintPref.Text = "Always save"
                     form.ccbConState1.Text = "Online connection"
                     Dim path As String = IO.Path.GetTempFileName() & ".xml"
                     form.SaveFileDialog1.FileName = path

                     ' The save dialog, then Yes to removing the exported rows.
                     Assert.Equal(2, ClickAnswering(form.Button2, True, True))

                     Dim xml As New XmlDocument()
                     xml.Load(path)
                     ' The mappings follow the checked rows in list order, and the unchecked
                     ' second row is left out.
                     Dim mappings = xml.SelectNodes("/respowerfuse/buildingblock/powerlaunch/printermapping").Cast(Of XmlNode)()
                     Assert.Equal({"\\srv01\Laser1", "\\srv02\Color2", "\\srv03\Plain"}, mappings.Select(Function(m) m("printer").InnerText))
                     ' A line without ";" gives an empty description element.
                     Assert.Equal({"Laser first floor", "Colour second floor", ""}, mappings.Select(Function(m) m("description").InnerText))
                     For Each mapping In mappings
                         Assert.Equal("yes", mapping("enabled").InnerText)
                         Assert.Equal("no", mapping("default").InnerText)
                         Assert.Equal("yes", mapping("fastconnect").InnerText)
                         Assert.Equal("no", mapping("waitfortask").InnerText)
                         Assert.Equal("yes", mapping("failover").InnerText)
                         Assert.Equal("always", mapping("printerpreference").InnerText)
                         Assert.Equal("online", mapping("state").InnerText)
                     Next
                     ' Only the unchecked row is left, still numbered 2.
                     Assert.Equal({"2|\\srv01\Skip|Not exported"}, Rows(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CreateBuildingBlockWithoutCheckedRowOrPreferenceOnlyShowsMessage()
        WithForm(Sub(form)
                     ReadCsv(form, "\\srv01\Laser1;Laser first floor")
                     ' The connection state is set so that each case below lacks only a checked
                     ' row or a printing preference.
                     form.ccbConState1.Text = "Online connection"
                     Dim path As String = IO.Path.GetTempFileName() & ".xml"
                     form.SaveFileDialog1.FileName = path

                     ' No row checked.
                     form.cbbPrintPref.Text = "Default"
                     ' The single dialog here is the message, and no save dialog follows, so no
                     ' file is written.
                     Assert.Equal(1, ClickAnswering(form.Button2, True))
                     Assert.False(File.Exists(path))

                     ' A row checked, but Save Printing Preference empty.
                     form.ListView1.Items(0).Checked = True
                     form.cbbPrintPref.Text = ""
                     Assert.Equal(1, ClickAnswering(form.Button2, True))
                     Assert.False(File.Exists(path))
                 End Sub)
    End Sub

    ''' <summary>
    ''' Needs the directory stand-in of stubs/directory, reached as the README's test command does.
    ''' </summary>
    <Fact>
    Public Sub QueryAdListsDirectoryPrinters()
        WithForm(Sub(form)
                     ' No dialog opens, and the two rows come from the directory query.
                     Assert.Equal(0, ClickAnswering(form.Button3))
                     Assert.Equal({"1|\\srv01\Laser1|Laser printer, first floor", "2|\\prn02\Color2|Colour printer, second floor"}, Rows(form))
                 End Sub)
    End Sub
End Class
