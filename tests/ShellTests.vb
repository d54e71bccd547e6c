Imports System.Reflection
Imports TALMEBEX.ErrorMessageController.Services
Imports TALMEBEX.Infrastructure.Control
Imports TALMEBEX.LAClinicCountiesController.Services
Imports TALMEBEX.Shell
Imports TALMEBEX.SystemWide.ErrorLogs

''' <summary>Drives the example shell as its user does: the module joined by ShellForm.Start.</summary>
Friend NotInheritable Class ShellDriver
    Implements IDisposable

    ''' <summary>
    ''' Each driver builds its own shell, and Dispose disposes it, so a test's Using block leaves no
    ''' shell open for the next test.
    ''' </summary>
    Public ReadOnly Shell As ShellForm = ShellForm.Start()
    ''' <summary>
    ''' Set by OpenEventLogs. Field, Grid, Column, Search, Presenter and Click all read it, so
    ''' OpenEventLogs must run before any of them.
    ''' </summary>
    Public View As ErrorLogs

    Public Sub New()
        Shell.Show()
        ' Lets the shown form handle its pending messages before a test acts on it.
        Application.DoEvents()
    End Sub

    Public Sub ClickMenu(ByVal text As String)
        ' Looks only at the menu's top-level items. Single throws unless exactly one has this
        ' text, so a renamed or duplicated item fails the test here.
        Shell.ShellMenu.Items.Cast(Of ToolStripItem)().Single(Function(item) item.Text = text).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Raises the shell's event behind a close item, as the shell may while a dialog disables its menu.</summary>
    Public Sub RaiseCloseEvent(ByVal menuItem As String)
        ' VB keeps a field-like event in a hidden field named after the event plus Event. "Close"
        ' maps to CloseYourView, and any other text maps to CloseAll.
        Dim field = GetType(ShellForm).GetField(If(menuItem = "Close", "CloseYourView", "CloseAll") & "Event", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' DynamicInvoke runs the event's handlers on the calling thread, with the shell as sender
        ' and an EventArgs(Of Boolean) holding True.
        CType(field.GetValue(Shell), [Delegate]).DynamicInvoke(Shell, New TALMEBEX.Infrastructure.Interface.EventArgs(Of Boolean)(True))
    End Sub

    Public Function OpenEventLogs() As ErrorLogs
        ClickMenu("Event Logs")
        ' DeckWorkspace.Show calls BringToFront, which moves each shown view to index 0 of
        ' Controls, so this picks the view the menu click just showed.
        View = CType(Shell.MainWorkspace.Controls(0), ErrorLogs)
        Return View
    End Function

    Public Function Field(Of T As Control)(ByVal name As String) As T
        ' Find searches the view's whole control tree. Single fails the test when the name is
        ' missing or used twice.
        Return CType(View.Controls.Find(name, True).Single(), T)
    End Function

    Public ReadOnly Property Grid As DataGridView
        Get
            ' Found again on every read, so it gives the grid of the current View.
            Return Field(Of DataGridView)("grdErrors")
        End Get
    End Property

    ''' <summary>The grid's values of one column, by its data property.</summary>
    Public Function Column(ByVal dataPropertyName As String) As Object()
        ' Finds the column by its data property rather than its position. First throws when no
        ' column binds that property.
        Dim index = Grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = dataPropertyName).Index
        ' Values come in displayed row order, so after a header click they are in the sorted
        ' order.
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(index).Value).ToArray()
    End Function

    Public Sub Search(Optional ByVal startDate As Date = #1/1/2026#)
        ' Only the start date is set here. Every other filter keeps whatever the view or the test
        ' already put in it.
        Field(Of WICDateTimePicker)("dtmStartDate").Value = startDate
        Field(Of Button)("btnLoadRefresh").PerformClick()
        Application.DoEvents()
    End Sub

    Public ReadOnly Property Presenter As ErrorLogPresenter
        Get
            ' Reads the view's private _presenter by reflection, so tests can call the presenter
            ' and read its work item's state directly.
            Return CType(GetType(ErrorLogs).GetField("_presenter", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(View), ErrorLogPresenter)
        End Get
    End Property

    ''' <summary>A mouse click on a header (row -1) or a cell, as the grid reports it.</summary>
    Public Sub Click(ByVal column As Integer, ByVal row As Integer)
        ' Row -1 is the header row in the grid's event arguments, so a negative row picks the
        ' header handler. Both handlers are protected, hence the reflection.
        Dim handler = If(row < 0, "OnColumnHeaderMouseClick", "OnCellClick")
        ' The header case needs mouse arguments: left button, one click, at 5,5 within the cell.
        Dim args As Object = If(row < 0, New DataGridViewCellMouseEventArgs(column, row, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)), New DataGridViewCellEventArgs(column, row))
        GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {args})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clicks the row's Details link; returns the texts of the window that opened (by control name,
    ''' its title under "Title"), which is closed through its Close button, or handed to whileOpen instead.
    ''' </summary>
    Public Function OpenDetails(ByVal row As Integer, Optional ByVal whileOpen As Action(Of Control) = Nothing) As Dictionary(Of String, String)
        Dim texts As New Dictionary(Of String, String)
        ' The details window is modal, so Click does not return until it closes. A WinForms timer
        ' ticks on this thread inside the dialog's message loop, and that is how the test reaches
        ' the open window.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Stopped first, so the handler runs only once even if the
                                   ' window stays open past another interval.
                                   timer.Stop()
                                   ' WindowWorkspace adds the view directly to a new form's
                                   ' controls, so the window is the one open form with a details
                                   ' popup among its direct children.
                                   Dim window = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Controls.OfType(Of ErrorLogDetailsPopUp)().Any())
                                   texts("Title") = window.Text
                                   ' Taken before anything closes, while the popup still shows the
                                   ' texts.
                                   Collect(window, texts)
                                   If whileOpen Is Nothing Then
                                       CType(window.Controls.Find("btnClose", True).Single(), Button).PerformClick()
                                   Else
                                       whileOpen(window.Controls.OfType(Of ErrorLogDetailsPopUp)().Single())
                                   End If
                                   window.DialogResult = DialogResult.Cancel ' ends the dialog should the button not, so a test fails instead of hanging
                               End Sub
        timer.Start()
        Click(0, row)
        ' If no dialog opened, Click returns at once and disposing the timer here stops the
        ' handler from ever running, so texts comes back empty.
        timer.Dispose()
        Return texts
    End Function

    Private Shared Sub Collect(ByVal parent As Control, ByVal texts As Dictionary(Of String, String))
        For Each child As Control In parent.Controls
            ' Keyed by Name, so a later control with the same name overwrites an earlier one, and
            ' all unnamed controls share one key.
            texts(child.Name) = child.Text
            Collect(child, texts)
        Next
    End Sub

    Public Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        ' Gives up after ten seconds without failing, and the caller's asserts then report what
        ' did not happen.
        Dim deadline = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > deadline
            ' Lets work queued for the UI thread run while waiting, such as the Invoke calls that
            ' the workspaces' Close makes from other threads.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Shared Function Message(ByVal number As Integer) As String
        Return New ErrorMessageService().GetErrorMessage(number).PublicErrorDc
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Shell.Dispose()
    End Sub
End Class

''' <summary>
''' Each test builds its own ShellDriver in a Using block, so the shell is disposed even when an
''' assert fails.
''' </summary>
Public Class ShellTests
    <Fact>
    Public Sub EventLogsMenuOpensTheSearchScreenInTheMainWorkspace()
        Using driver As New ShellDriver
            Dim view = driver.OpenEventLogs()

            Assert.Equal("Event Logs", view.HeaderText)
            Assert.Equal("Event Logs", driver.Shell.SystemMessage.Text)
            Dim clinics = New LocalAgencyService().GetAllLocalAgencies(False).cLocalAgencyList.SelectMany(Function(a) a.cClinicListList)
            Dim items = driver.Field(Of ComboBox)("cboLAClinic").Items.Cast(Of LAClinicCountiesController.Interface.BusinessEntities.cClinicList)()
            ' The combo is expected to list one entry with Guid.Empty first, then every clinic in
            ' the agency service's order.
            Assert.Equal({Guid.Empty}.Concat(clinics.Select(Function(c) c.ID)), items.Select(Function(c) c.ID))
            Assert.Equal(Date.Today, driver.Field(Of WICDateTimePicker)("dtmStartDate").Value)
            ' A fresh screen starts today, with an end of Date.MinValue, the unset value that
            ' Validate accepts.
            Assert.Equal(Date.MinValue, driver.Field(Of WICDateTimePicker)("dtmEndDate").Value)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFillsTheGridWithTheRowsMatchingEveryFilter()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            Dim statuses As New List(Of String)
            ' Records every status text as it changes, so the test checks the order of messages
            ' during the search, not only the last one.
            AddHandler driver.Shell.Status.TextChanged, Sub() statuses.Add(driver.Shell.Status.Text)
            driver.Field(Of TextBox)("lblUserIDMain").Text = "asmith"
            driver.Field(Of TextBox)("lblDBSourceMain").Text = "WICMain"

            driver.Search()

            ' Only rows matching both the user and the database source remain, in the order the
            ' grid shows them.
            Assert.Equal(New Object() {1001, 1001, 1005}, driver.Column("FFIDGrouping"))
            Assert.Equal(New Object() {"Maple Clinic", "Maple Clinic", "Oak Clinic"}, driver.Column("Name"))
            Assert.Equal({"Getting Event Log...", "Ready"}, statuses)

            Assert.True(driver.Presenter.SearchErrorLog(Guid.Empty, "bjones", Nothing, Nothing, Nothing, Nothing, Nothing))
            Assert.Equal({1002, 1004, 1006}, driver.Presenter.Data.cSearchErrorLogsList.Select(Function(entry) entry.FFIDGrouping))
        End Using
    End Sub

    <Fact>
    Public Sub SearchWithoutMatchShowsMessage9032AndAnEmptyGrid()
        Using driver As New ShellDriver
            driver.OpenEventLogs()

            ' Starting today is expected to match no row, which gives message 9032 in the shell's
            ' message box and an empty grid.
            driver.Search(Date.Today)

            Assert.Equal(ShellDriver.Message(9032), driver.Shell.Messages.Text)
            Assert.Equal(0, driver.Grid.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub DetailsShowsTheClickedEntryAlsoAfterSorting()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            driver.Search()
            driver.Click(2, -1)
            ' The second click on the same header sorts descending, so grid row 2 is no longer the
            ' search's row 2; the details must follow the displayed row.
            driver.Click(2, -1)

            Dim texts = driver.OpenDetails(2)

            Assert.Equal("Event Log Details", texts("Title"))
            Assert.Equal({"1005", "Hill Clinic", "WICReports", "WKS-04", "cwong", "Error", "Benefits", "Card reader did not answer.", "at Issuer.ReadCard()"},
                         {"lblGroupIDData", "lblClinicNameData", "lblDBSourceData", "lblComputerNameData", "lblUserIDDAta",
                          "lblLogTypeData", "lblSystemInnerData", "rtbLogDescriptionData", "rtbStackTraceData"}.Select(Function(name) texts(name)))
            ' The time is checked apart from the other texts: 12-hour form, with AM or PM.
            Assert.Equal("12/03/2026 01:45:00 PM", texts("lblErrorOccurredOnData"))
        End Using
    End Sub

    <Fact>
    Public Sub DetailsCloseButtonClosesTheWindowAndClearsTheEntry()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            driver.Search()

            driver.OpenDetails(0)

            ' Closing through the button must clear the entry that the presenter keeps in its work
            ' item's state.
            Assert.Null(driver.Presenter.WorkItem.State("DetailErrorLogData"))
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is ErrorLogDetailsPopUp)
            ' A second details window opens after the first one closed, and a new search still
            ' fills the grid with all ten rows.
            Assert.Equal("1002", driver.OpenDetails(2)("lblGroupIDData"))
            driver.Search()
            Assert.Equal(10, driver.Grid.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub HeaderClickSortsAscendingThenDescendingAndAnotherHeaderStartsAscending()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            driver.Search()
            Dim users = driver.Column("UserID").Cast(Of String)()
            ' Column 0 is expected not to sort, so the order stays as loaded. Column 2 sorts by
            ' UserID.
            driver.Click(0, -1)
            Assert.Equal(users, driver.Column("UserID"))

            driver.Click(2, -1)
            Assert.Equal(users.OrderBy(Function(u) u), driver.Column("UserID"))
            driver.Click(2, -1)
            Assert.Equal(users.OrderByDescending(Function(u) u), driver.Column("UserID"))
            ' Moving to another header starts ascending again, seen here on FFIDGrouping.
            driver.Click(1, -1)
            Assert.Equal(New Object() {1001, 1001, 1002, 1002, 1003, 1003, 1004, 1005, 1005, 1006}, driver.Column("FFIDGrouping"))
        End Using
    End Sub

    <Fact>
    Public Sub EndDateBeforeStartShows9007EmptiesTheGridAndLeavingTheFieldDisablesLoad()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            driver.Search()
            Dim endDate = driver.Field(Of WICDateTimePicker)("dtmEndDate")
            Dim load = driver.Field(Of Button)("btnLoadRefresh")
            ' 31 Dec 2025 lies before the start date that Search sets, 1 Jan 2026.
            endDate.Value = #12/31/2025#

            driver.Search()
            ' The 9007 text has {0} and {1} filled with the field names, end first, as Validate's
            ' parameters give them.
            Assert.Equal(ShellDriver.Message(9007).Replace("{0}", "End Date").Replace("{1}", "Start Date"), driver.Shell.Messages.Text)
            Assert.Equal(0, driver.Grid.RowCount)

            driver.Search()
            ' Moving focus out of the end date while the range is bad is expected to leave Load
            ' disabled. After a valid end date, the same focus change enables it again.
            endDate.Focus()
            driver.Field(Of TextBox)("txtComputerNameMain").Focus()
            Application.DoEvents()
            Assert.False(load.Enabled)
            Assert.Equal(0, driver.Grid.RowCount)
            endDate.Value = #12/31/2026#
            endDate.Focus()
            driver.Field(Of TextBox)("txtComputerNameMain").Focus()
            Application.DoEvents()
            Assert.True(load.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GroupIdKeepsDigitsOnlyAndFindsItsRows()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            Dim group = driver.Field(Of TextBox)("txtGroupIDMain")
            ' Typed text keeps digits only: 10a0-5 becomes 1005.
            group.Text = "10a0-5"
            Assert.Equal("1005", group.Text)

            driver.Search()

            Assert.Equal(New Object() {1005, 1005}, driver.Column("FFIDGrouping"))
        End Using
    End Sub

    <Theory>
    <InlineData("Close", False)>
    <InlineData("Close All", False)>
    <InlineData("Close", True)>
    <InlineData("Close All", True)>
    Public Sub ShellCloseTopicsCloseTheScreenOnTheUiThreadWithoutError(ByVal menuItem As String, ByVal detailsOpen As Boolean)
        ' The console error stream is captured, so an error written there rather than thrown fails
        ' the last assert.
        Using driver As New ShellDriver, errors As New IO.StringWriter
            Dim view = driver.OpenEventLogs()
            driver.Search()
            Dim disposedOn As New Concurrent.ConcurrentQueue(Of Integer)
            ' A concurrent queue, since a Disposed handler may run on any thread. Each disposal
            ' records the id of the thread it ran on.
            Dim recordDisposal As Action(Of Control) = Sub(control) AddHandler control.Disposed, Sub() disposedOn.Enqueue(Environment.CurrentManagedThreadId)
            recordDisposal(view)
            Dim console = System.Console.Error
            System.Console.SetError(errors)
            Try
                If detailsOpen Then
                    ' With details open, the close event is raised inside the tick while the modal
                    ' dialog runs, so the view and the popup must both close.
                    driver.OpenDetails(0, Sub(popup)
                                              recordDisposal(popup)
                                              driver.RaiseCloseEvent(menuItem)
                                          End Sub)
                Else
                    driver.ClickMenu(menuItem)
                End If
                ' Waits for the view, and the popup when one is open, to be disposed and for the
                ' shell's system message to clear.
                ShellDriver.WaitUntil(Function() disposedOn.Count = If(detailsOpen, 2, 1) AndAlso driver.Shell.SystemMessage.Text = "")
            Finally
                System.Console.SetError(console)
            End Try

            ' Every disposal must have run on the test's own thread, which created the shell and
            ' so is its UI thread.
            Assert.Equal(Enumerable.Repeat(Environment.CurrentManagedThreadId, If(detailsOpen, 2, 1)), disposedOn)
            Assert.Null(driver.Presenter.WorkItem.State("DetailErrorLogData"))
            Assert.Empty(driver.Shell.MainWorkspace.Controls)
            Assert.Equal("", driver.Shell.SystemMessage.Text)
            Assert.Equal("", errors.ToString())
        End Using
    End Sub
End Class
