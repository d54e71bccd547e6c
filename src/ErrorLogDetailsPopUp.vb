Imports TALMEBEX.Infrastructure.Layout
Imports TALMEBEX.Infrastructure.Control

Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.Infrastructure.Library

<SmartPart()> Public Class ErrorLogDetailsPopUp
    Inherits BaseClass_Simple_Popup
    Implements IErrorLog

#Region "Declarations"
    Private _presenter As ErrorLogPresenter
#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        Try
            InitializeComponent()

        Catch ex As Exception
        End Try
        ' Cleared so the form can be hosted as a child control in a workspace; Windows Forms
        ' rejects adding a top-level form to another control.
        Me.TopLevel = False
    End Sub
#End Region
#Region "Properties"

    ''' <summary>
    ''' ObjectBuilder injects a new presenter here.
    ''' </summary>
    <CreateNew()> Public WriteOnly Property Presenter() As ErrorLogPresenter
        Set(ByVal val As ErrorLogPresenter)
            _presenter = val
            _presenter.View = Me
        End Set
    End Property

#End Region

#Region "Methods"

    'SC - Calling Presenter's OnViewReady method to call any
    ' initialization routines in the Presenter
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Presenter work runs before MyBase.OnLoad raises Load, so Load handlers see its results.
        _presenter.OnViewReady()

        MyBase.OnLoad(e)
    End Sub

#End Region

#Region "IErrorLog Members"

    'SC - On View Show just bind the Details Data
    Public Sub BindData() Implements IErrorLog.BindData
        ' The entry has no cSearchErrorLogsList member, so the binding source clears the designer's
        ' DataMember and lists the entry itself.
        bsErrorLogDetailPopUp.DataSource = _presenter.DetailErrorLogData
    End Sub

    Private Sub PrepareToClose() Implements IErrorLog.PrepareToClose

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'PC - Calls the OnCloseView on the parent Workitem
        _presenter.OnCloseView()
        Return
    End Sub
    Public Overloads Sub SetCursor(ByVal theCursor As Cursor) Implements IErrorLog.SetCursor
        Me.Cursor = theCursor
    End Sub

#End Region

End Class
