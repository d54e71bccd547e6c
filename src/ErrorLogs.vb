' Provides an embedded Windows Forms view for searching error log records by clinic, user ID,
' computer name, group, database source and date range, and for showing the matches in a grid.
' Setting the Presenter property links the view and the presenter. OnLoad styles the grid and
' calls the presenter's OnViewReady. The Load/Refresh click checks the filters and asks the
' presenter to search. It then builds a DataTable, by reflection, over the presenter's result
' list. Header clicks sort that same list and rebind the grid to bsErrorLog, and a click on a
' Details cell opens a detail popup through the presenter.
Imports System.Collections.Generic
Imports System.Text
Imports System.Windows.Forms
Imports System.Reflection
Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities
Imports System.DateTime
Imports System.ComponentModel
Imports TALMEBEX.Infrastructure.Layout
Imports TALMEBEX.ErrorMessageController.Interface.Services
Imports Microsoft.Practices.ObjectBuilder
Imports System.Collections


<Microsoft.Practices.CompositeUI.SmartParts.SmartPart()> _
Public Class ErrorLogs
    Inherits BaseClass_Form
    Implements IErrorLog

#Region " Object Variables "
    ''' <summary>
    ''' Set only through the Presenter property; every search, validation, message and sort goes
    ''' through it.
    ''' </summary>
    Private _presenter As ErrorLogPresenter
    Private WithEvents _bsLAClinicCounty As New BindingSource
    ''' <summary>
    ''' Holds the DefaultView of the reflection-built table that is bound after a successful search.
    ''' </summary>
    Dim _dView As New DataView
    ''' <summary>
    ''' Direction of the last header sort: clicking a column once sorts ascending, clicking it again
    ''' gives descending, and a third click gives ascending again.
    ''' </summary>
    Private ascending As Boolean = False
    ''' <summary>
    ''' History of the DataPropertyName of each clicked column; only the last two entries are read,
    ''' to tell a repeat click from a new column.
    ''' </summary>
    Private clickeditems As New ArrayList

#End Region

#Region " Constructors "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Allow MDI
        Me.TopLevel = False

    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' CreateNew has ObjectBuilder inject a fresh presenter, and the setter hands the presenter
    ''' this view so it can call the IErrorLog members back.
    ''' </summary>
    <CreateNew()> _
    Public WriteOnly Property Presenter() As ErrorLogPresenter
        Set(ByVal Value As ErrorLogPresenter)
            _presenter = Value
            _presenter.View = Me
        End Set
    End Property

#End Region

#Region " Methods "

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        grdErrors.SetGridStyle()
        ' OnViewReady runs before the base OnLoad, so Load event handlers see a prepared
        ' presenter.
        _presenter.OnViewReady()
        MyBase.OnLoad(e)
        dtmStartDate.Value = Today
        ' MinValue in the end picker stands for "no end date", which the search converts to an
        ' omitted filter.
        dtmEndDate.Value = MinValue
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        'Put cursor in the first text Box
        MyBase.OnShown(e)
        Me.cboLAClinic.Focus()
    End Sub

    Public Sub BindData() Implements IErrorLog.BindData
        _bsLAClinicCounty.DataSource = _presenter.LAClinicCounty
        cboLAClinic.DataSource = _bsLAClinicCounty
        cboLAClinic.DisplayMember = "AgencyFFID_ClinicFFID_ClinicName"
        ' ID is the value later cast to Guid in the search, so the clinic list items must expose a
        ' Guid ID.
        cboLAClinic.ValueMember = "ID"

    End Sub

    Private Sub PrepareToClose() Implements IErrorLog.PrepareToClose
        If Me.bsErrorLog IsNot Nothing Then
            ' Turning off list-change events before dropping the reference keeps the binding
            ' source from notifying bound controls while the form closes.
            bsErrorLog.RaiseListChangedEvents = False
            bsErrorLog = Nothing
        End If
        If (Not extBase Is Nothing) Then
            extBase.CleanUp()
            extBase.Dispose()
            extBase = Nothing
        End If
    End Sub

    Public Overloads Sub SetCursor(ByVal theCursor As Windows.Forms.Cursor) Implements IErrorLog.SetCursor
        Me.Cursor = theCursor
    End Sub

    Private Sub btnLoadRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadRefresh.Click

        'Declaration of variables
        Dim CN, DB As String
        Dim UIDMC As String
        Dim startDateMC As Date = dtmStartDate.Value
        Dim endDateMC As Date = dtmEndDate.Value
        Dim tableMC As System.Data.DataTable
        Dim multiValueMC As New System.Text.StringBuilder
        Dim errorMessage As ErrorMessageController.Interface.BusinessEntities.cErrorMessage
        Dim listError As TALMEBEX.Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)
        Dim errSvc As IErrorMessageService = _presenter.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)(True)
        listError = New TALMEBEX.Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)
        listError.Clear()

        Dim intValue As Integer

        _presenter.Validate(startDateMC, endDateMC)
        Dim LACID As Object = cboLAClinic.SelectedValue

        ' When nothing is selected, the VB conversion of Nothing to Guid yields Guid.Empty, which
        ' the empty-criteria check below reads as "no clinic".
        Dim ID As Guid = CType(LACID, Guid)

        ' Blank text becomes Nothing so the presenter omits that filter, and trailing spaces are
        ' trimmed off entered values.
        If Not String.IsNullOrEmpty(Me.txtComputerNameMain.Text) Then
            CN = Me.txtComputerNameMain.Text.TrimEnd
        Else
            CN = Nothing
        End If
        If Not String.IsNullOrEmpty(Me.lblDBSourceMain.Text) Then
            DB = Me.lblDBSourceMain.Text.TrimEnd
        Else
            DB = Nothing
        End If
        If Not String.IsNullOrEmpty(Me.lblUserIDMain.Text) Then
            UIDMC = Me.lblUserIDMain.Text.TrimEnd
        Else
            UIDMC = Nothing
        End If

        Dim Group As Nullable(Of Integer)
        ' Text that is not a number makes Integer.Parse throw; "0" becomes 0 rather than Nothing,
        ' so it still counts as a filter, and "12" gives 12.
        If Not String.IsNullOrEmpty(Me.txtGroupIDMain.Text) Then
            If Integer.Parse(Me.txtGroupIDMain.Text) <> 0 Then
                Group = Integer.Parse(Me.txtGroupIDMain.Text)
            Else
                Group = 0
            End If

        Else
            Group = Nothing
        End If

        ' In VB, Nothing for a Date is Date.MinValue, so the "= Nothing" and "<> MinValue" tests
        ' below both mean the same "no date" value.
        If endDateMC = MinValue Then
            endDateMC = Nothing
        End If

        If startDateMC = MinValue Then
            startDateMC = Nothing
        End If

        ' Runs only when no filter is set at all: it shows message 9030 and clears the grid
        ' instead of searching.
        If ID = Guid.Empty _
        AndAlso String.IsNullOrEmpty(UIDMC) _
        AndAlso String.IsNullOrEmpty(CN) _
        AndAlso Group Is Nothing _
        AndAlso String.IsNullOrEmpty(DB) _
        AndAlso startDateMC = Nothing _
        AndAlso endDateMC = Nothing _
        Then
            errorMessage = errSvc.GetErrorMessage(9030)
            listError.Add(errorMessage)
            multiValueMC.AppendLine(errorMessage.PublicErrorDc)

            _presenter.ShowErrorMessages(listError)
            grdErrors.DataSource = Nothing

        ElseIf startDateMC <> MinValue AndAlso endDateMC <> MinValue AndAlso startDateMC.Date > endDateMC.Date _
        Then
            errorMessage = errSvc.GetErrorMessage(9007)
            ' The message text holds format placeholders that are filled with the two field
            ' labels.
            errorMessage.PublicErrorDc = String.Format(errorMessage.PublicErrorDc, "End Date", "Start Date")
            listError.Add(errorMessage)
            multiValueMC.AppendLine(errorMessage.PublicErrorDc)

            _presenter.ShowErrorMessages(listError)
            grdErrors.DataSource = Nothing
        Else
            intValue = _presenter.SearchErrorLog(ID, UIDMC, startDateMC, endDateMC, CN, Group, DB)
            ' A zero result from SearchErrorLog means no matches: message 9032 is shown and the
            ' grid ends up empty.
            If intValue = 0 Then
                grdErrors.DataSource = bsErrorLog
                errorMessage = errSvc.GetErrorMessage(9032)
                listError.Add(errorMessage)
                multiValueMC.AppendLine(errorMessage.PublicErrorDc)

                _presenter.ShowErrorMessages(listError)
                grdErrors.DataSource = Nothing
            Else
                bsErrorLog.DataSource = _presenter.Data.cSearchErrorLogsList

                tableMC = New DataTable()

                ' Columns are taken from the first result's properties, so every item is expected
                ' to be of that same type.
                If bsErrorLog.Count > 0 Then
                    ' we must put a column for every single object property
                    Dim properties As PropertyInfo() = bsErrorLog.Item(0).GetType().GetProperties()
                    Dim names As New List(Of String)

                    'this for each statement will control how many columns we will have
                    'and the type of each column
                    For Each item As PropertyInfo In properties
                        Dim str As String = item.PropertyType.Name

                        ' Nullable properties map to String, except Nullable Int32 and Nullable
                        ' DateTime, which keep typed columns; for example, Nullable(Of Decimal)
                        ' becomes a String column.
                        If str.StartsWith("Nullable`1") Then
                            str = "String"
                        End If

                        If item.PropertyType.FullName.StartsWith("System.Nullable`1[[System.Int32") Then
                            str = "Int32"
                        End If

                        If item.PropertyType.FullName.StartsWith("System.Nullable`1[[System.DateTime") Then
                            str = "DateTime"
                        End If

                        ' Only the short type name is prefixed with "System.", so Type.GetType
                        ' resolves core types such as System.Int32 or System.Boolean by that name.
                        str = "System." & str
                        Dim theType As System.Type = System.Type.GetType(str)

                        If str <> "System.Hashtable" Then
                            tableMC.Columns.Add(item.Name, theType)

                            'add the name of the column into a List(Of String) to be used later
                            names.Add(item.Name)
                        Else
                            ' A Hashtable property gets a column added without a type, which
                            ' DataColumn treats as String.
                            tableMC.Columns.Add(item.Name)
                            ' The names list keeps column order, so the arrays from getValues line
                            ' up with the table's columns.
                            names.Add(item.Name)
                        End If
                    Next

                    'this for each will control how many rows we will have
                    Dim vals As Object()
                    For Each Item As cSearchErrorLogs In (bsErrorLog)
                        vals = getValues(names, Item)
                        tableMC.Rows.Add(vals)
                    Next

                    _dView = tableMC.DefaultView
                    ' After a search the grid shows the DataView, while a later header sort
                    ' rebinds the grid to bsErrorLog.
                    grdErrors.DataSource = _dView
                Else
                    'LINE TO CLEAR GRID IF SO
                    grdErrors.DataSource = bsErrorLog
                End If


            End If
        End If
    End Sub

    'THIS FUNCTION IS USED TO RETURN A NEW OBJECT[] FOR ONE SPECIFIC TYPE
    Public Function getValues(ByVal columns As List(Of String), ByVal instance As Object) As Object()

        'first we declare an Object Array with as many as the count of columns
        Dim result As Object() = New Object(columns.Count - 1) {}

        Dim i As Int16 = 0

        'loop to iterate through each column and assign properties
        For i = 0 To result.Length - 1
            Dim prt As PropertyInfo = instance.GetType().GetProperty(columns.Item(i))
            ' The property is looked up on the instance's runtime type, so the value comes from
            ' the object actually passed in.
            result(i) = prt.GetValue(instance, Nothing)
        Next

        'lastly we return an object () with each column is each element
        Return result
    End Function

    ''' <summary>
    ''' Opens the detail popup for the row under a clicked Details cell, looking up the record by
    ''' row index.
    ''' </summary>
    Private Sub grdErrors_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdErrors.CellClick

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then

            If Me.grdErrors.Columns(e.ColumnIndex).HeaderText = "Details" Then
                Dim errorLog As New cSearchErrorLogs
                ' The row index indexes the presenter's list directly, so the grid's row order
                ' must match the order of that list.
                errorLog.DetailsID = _presenter.Data.cSearchErrorLogsList.Item(e.RowIndex).ID
                _presenter.GetDetailErrorLog(errorLog.DetailsID)
                _presenter.ErrorLogPopup()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Leaving either date picker revalidates both dates; an invalid pair disables Load/Refresh and
    ''' clears the grid until it is corrected.
    ''' </summary>
    Private Sub dtmStartDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtmStartDate.Leave

        Dim theResult As Boolean

        theResult = _presenter.Validate(dtmStartDate.Value, dtmEndDate.Value)

        btnLoadRefresh.Enabled = (theResult)

        If Not theResult Then
            grdErrors.DataSource = Nothing
        End If
    End Sub

    Private Sub dtmEndDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtmEndDate.Leave

        Dim theResult As Boolean

        theResult = _presenter.Validate(dtmStartDate.Value, dtmEndDate.Value)

        btnLoadRefresh.Enabled = (theResult)

        If Not theResult Then
            grdErrors.DataSource = Nothing
        End If

    End Sub

    'Sorting feature on the errors grid
    Private Sub grdErrors_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdErrors.ColumnHeaderMouseClick
        Dim currentcolumn As String
        Dim previouscolumn As String
        Dim ColumnIndex As Integer = 0

        Dim typeValue As Integer
        Dim currentClickedItems As Integer

        ' Header clicks on column 0 are ignored, as are clicks on an empty grid.
        If Me.grdErrors.RowCount > 0 And e.ColumnIndex > 0 Then
            ColumnIndex = e.ColumnIndex

            previouscolumn = Me.grdErrors.Columns(ColumnIndex).DataPropertyName
            currentcolumn = Me.grdErrors.Columns(ColumnIndex).DataPropertyName


            clickeditems.Add(currentcolumn)

            currentClickedItems = clickeditems.Count()

            ' Ascending is used for a new column or a first click; descending is used only when
            ' the same column is clicked again right after an ascending sort.
            If currentClickedItems >= 2 Then
                previouscolumn = clickeditems(currentClickedItems - 2).ToString()

                If previouscolumn <> currentcolumn Then
                    typeValue = ListSortDirection.Ascending
                Else
                    If ascending <> True Then
                        typeValue = ListSortDirection.Ascending
                    Else
                        typeValue = ListSortDirection.Descending
                    End If

                End If
            Else
                typeValue = ListSortDirection.Ascending
            End If

            'make an attribute that is equal to the DataPropertyName of the clicked column

            Dim attr As String = Me.grdErrors.Columns(e.ColumnIndex).DataPropertyName.Trim()

            ' The presenter's list itself is reordered, which keeps the Details row lookup in step
            ' with what the grid shows.
            _presenter.Data.cSearchErrorLogsList.SortList(attr, CType(typeValue, ListSortDirection))


            If typeValue = ListSortDirection.Ascending Then
                ascending = True
            Else
                ascending = False
            End If

            bsErrorLog.ResetBindings(False)
            ' ListSortDirection Ascending=0 and Descending=1 become SortOrder Ascending=1 and
            ' Descending=2 after adding 1, so the header glyph matches the sort.
            grdErrors.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = CType(typeValue + 1, SortOrder)
            ' Rebinds the grid to bsErrorLog, which wraps the sorted list, in place of the
            ' DataView built by the search.
            grdErrors.DataSource = bsErrorLog
            grdErrors.Refresh()

        End If
    End Sub

#End Region

End Class
