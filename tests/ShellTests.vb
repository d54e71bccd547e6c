Imports TALMEBEX.ErrorMessageController.Services
Imports TALMEBEX.Infrastructure.Control
Imports TALMEBEX.LAClinicCountiesController.Services
Imports TALMEBEX.Shell
Imports TALMEBEX.SystemWide.ErrorLogs

''' <summary>Drives the example shell as its user does: the module joined by ShellForm.Start.</summary>
Friend NotInheritable Class ShellDriver
    Implements IDisposable

    Public ReadOnly Shell As ShellForm = ShellForm.Start()
    Public View As ErrorLogs

    Public Sub New()
        Shell.Show()
        Application.DoEvents()
    End Sub

    Public Function OpenEventLogs() As ErrorLogs
        Shell.ShellMenu.Items(0).PerformClick()
        Application.DoEvents()
        View = CType(Shell.MainWorkspace.Controls(0), ErrorLogs)
        Return View
    End Function

    Public Function Field(Of T As Control)(ByVal name As String) As T
        Return CType(View.Controls.Find(name, True).Single(), T)
    End Function

    Public ReadOnly Property Grid As DataGridView
        Get
            Return Field(Of DataGridView)("grdErrors")
        End Get
    End Property

    ''' <summary>The grid's values of one column, by its data property.</summary>
    Public Function Column(ByVal dataPropertyName As String) As Object()
        Dim index = Grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = dataPropertyName).Index
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(index).Value).ToArray()
    End Function

    Public Sub Search(Optional ByVal startDate As Date = #1/1/2026#)
        Field(Of WICDateTimePicker)("dtmStartDate").Value = startDate
        Field(Of Button)("btnLoadRefresh").PerformClick()
        Application.DoEvents()
    End Sub

    Public Shared Function Message(ByVal number As Integer) As String
        Return New ErrorMessageService().GetErrorMessage(number).PublicErrorDc
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Shell.Dispose()
    End Sub
End Class

Public Class ShellTests
    <Fact>
    Public Sub EventLogsMenuOpensTheSearchScreenInTheMainWorkspace()
        Using driver As New ShellDriver
            Dim view = driver.OpenEventLogs()

            Assert.Equal("Event Logs", view.HeaderText)
            Assert.Equal("Event Logs", driver.Shell.SystemMessage.Text)
            Dim clinics = New LocalAgencyService().GetAllLocalAgencies(False).cLocalAgencyList.SelectMany(Function(a) a.cClinicListList)
            Dim items = driver.Field(Of ComboBox)("cboLAClinic").Items.Cast(Of LAClinicCountiesController.Interface.BusinessEntities.cClinicList)()
            Assert.Equal({Guid.Empty}.Concat(clinics.Select(Function(c) c.ID)), items.Select(Function(c) c.ID))
            Assert.Equal(Date.Today, driver.Field(Of WICDateTimePicker)("dtmStartDate").Value)
            Assert.Equal(Date.MinValue, driver.Field(Of WICDateTimePicker)("dtmEndDate").Value)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFillsTheGridWithTheRowsMatchingEveryFilter()
        Using driver As New ShellDriver
            driver.OpenEventLogs()
            Dim statuses As New List(Of String)
            AddHandler driver.Shell.Status.TextChanged, Sub() statuses.Add(driver.Shell.Status.Text)
            driver.Field(Of TextBox)("lblUserIDMain").Text = "asmith"
            driver.Field(Of TextBox)("lblDBSourceMain").Text = "WICMain"

            driver.Search()

            Assert.Equal(New Object() {1001, 1001, 1005}, driver.Column("FFIDGrouping"))
            Assert.Equal(New Object() {"Maple Clinic", "Maple Clinic", "Oak Clinic"}, driver.Column("Name"))
            Assert.Equal({"Getting Event Log...", "Ready"}, statuses)
        End Using
    End Sub

    <Fact>
    Public Sub SearchWithoutMatchShowsMessage9032AndAnEmptyGrid()
        Using driver As New ShellDriver
            driver.OpenEventLogs()

            driver.Search(Date.Today)

            Assert.Equal(ShellDriver.Message(9032), driver.Shell.Messages.Text)
            Assert.Equal(0, driver.Grid.RowCount)
        End Using
    End Sub
End Class
