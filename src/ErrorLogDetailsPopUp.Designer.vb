<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorLogDetailsPopUp
    Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Simple_Popup

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblGroupID = New System.Windows.Forms.Label
        Me.panErrorInfo = New System.Windows.Forms.Panel
        Me.rtbStackTraceData = New System.Windows.Forms.RichTextBox
        Me.bsErrorLogDetailPopUp = New System.Windows.Forms.BindingSource(Me.components)
        Me.rtbLogDescriptionData = New System.Windows.Forms.RichTextBox
        Me.lblSystemInnerData = New System.Windows.Forms.Label
        Me.lblLogDescription = New System.Windows.Forms.Label
        Me.lblStackTrace = New System.Windows.Forms.Label
        Me.lblSystemInner = New System.Windows.Forms.Label
        Me.lblLogType = New System.Windows.Forms.Label
        Me.lblErrorOccurredOn = New System.Windows.Forms.Label
        Me.lblUserID = New System.Windows.Forms.Label
        Me.lblComputerName = New System.Windows.Forms.Label
        Me.lblDBSource = New System.Windows.Forms.Label
        Me.lblClinicName = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblGroupIDData = New System.Windows.Forms.Label
        Me.lblClinicNameData = New System.Windows.Forms.Label
        Me.lblDBSourceData = New System.Windows.Forms.Label
        Me.lblComputerNameData = New System.Windows.Forms.Label
        Me.lblUserIDDAta = New System.Windows.Forms.Label
        Me.lblErrorOccurredOnData = New System.Windows.Forms.Label
        Me.lblLogTypeData = New System.Windows.Forms.Label
        Me.extPopupBase1 = New TALMEBEX.Infrastructure.Control.WICExtender(Me.components)
        Me.hpHelp = New System.Windows.Forms.HelpProvider
        Me.panErrorInfo.SuspendLayout()
        CType(Me.bsErrorLogDetailPopUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblModifiedUser
        '
        Me.lblModifiedUser.Location = New System.Drawing.Point(491, 558)
        Me.extPopupBase1.SetNeverResize(Me.lblModifiedUser, False)
        Me.extPopupBase1.SetRequired(Me.lblModifiedUser, False)
        Me.lblModifiedUser.UseMnemonic = False
        '
        'lblModifiedDate
        '
        Me.lblModifiedDate.Location = New System.Drawing.Point(724, 558)
        Me.extPopupBase1.SetNeverResize(Me.lblModifiedDate, False)
        Me.extPopupBase1.SetRequired(Me.lblModifiedDate, False)
        Me.lblModifiedDate.UseMnemonic = False
        '
        'lblGroupID
        '
        Me.lblGroupID.AutoSize = True
        Me.lblGroupID.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupID.Location = New System.Drawing.Point(79, 20)
        Me.lblGroupID.Name = "lblGroupID"
        Me.extPopupBase1.SetNeverResize(Me.lblGroupID, False)
        Me.extPopupBase1.SetRequired(Me.lblGroupID, False)
        Me.lblGroupID.Size = New System.Drawing.Size(54, 13)
        Me.lblGroupID.TabIndex = 6
        Me.lblGroupID.Text = "Group ID:"
        Me.lblGroupID.UseMnemonic = False
        '
        'panErrorInfo
        '
        Me.panErrorInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panErrorInfo.Controls.Add(Me.rtbStackTraceData)
        Me.panErrorInfo.Controls.Add(Me.rtbLogDescriptionData)
        Me.panErrorInfo.Controls.Add(Me.lblSystemInnerData)
        Me.panErrorInfo.Controls.Add(Me.lblLogDescription)
        Me.panErrorInfo.Controls.Add(Me.lblStackTrace)
        Me.panErrorInfo.Controls.Add(Me.lblSystemInner)
        Me.panErrorInfo.Location = New System.Drawing.Point(12, 130)
        Me.panErrorInfo.Name = "panErrorInfo"
        Me.panErrorInfo.Size = New System.Drawing.Size(776, 404)
        Me.panErrorInfo.TabIndex = 21
        '
        'rtbStackTraceData
        '
        Me.rtbStackTraceData.BackColor = System.Drawing.SystemColors.Window
        Me.rtbStackTraceData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "StackTrace", True))
        Me.rtbStackTraceData.Location = New System.Drawing.Point(126, 112)
        Me.rtbStackTraceData.Name = "rtbStackTraceData"
        Me.rtbStackTraceData.ReadOnly = True
        Me.rtbStackTraceData.Size = New System.Drawing.Size(634, 273)
        Me.rtbStackTraceData.TabIndex = 43
        Me.rtbStackTraceData.TabStop = False
        Me.rtbStackTraceData.Text = ""
        '
        'bsErrorLogDetailPopUp
        '
        Me.bsErrorLogDetailPopUp.DataMember = "cSearchErrorLogsList"
        Me.bsErrorLogDetailPopUp.DataSource = GetType(TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities.cErrorLogSearchResultsDatasetEntity)
        '
        'rtbLogDescriptionData
        '
        Me.rtbLogDescriptionData.BackColor = System.Drawing.SystemColors.Window
        Me.rtbLogDescriptionData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "Description", True))
        Me.rtbLogDescriptionData.Location = New System.Drawing.Point(125, 33)
        Me.rtbLogDescriptionData.Name = "rtbLogDescriptionData"
        Me.rtbLogDescriptionData.ReadOnly = True
        Me.rtbLogDescriptionData.Size = New System.Drawing.Size(635, 73)
        Me.rtbLogDescriptionData.TabIndex = 42
        Me.rtbLogDescriptionData.TabStop = False
        Me.rtbLogDescriptionData.Text = ""
        '
        'lblSystemInnerData
        '
        Me.lblSystemInnerData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "SystemName", True))
        Me.lblSystemInnerData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSystemInnerData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSystemInnerData.Location = New System.Drawing.Point(123, 9)
        Me.lblSystemInnerData.Name = "lblSystemInnerData"
        Me.extPopupBase1.SetNeverResize(Me.lblSystemInnerData, False)
        Me.extPopupBase1.SetRequired(Me.lblSystemInnerData, False)
        Me.lblSystemInnerData.Size = New System.Drawing.Size(107, 16)
        Me.lblSystemInnerData.TabIndex = 36
        Me.lblSystemInnerData.Text = "Label1"
        Me.lblSystemInnerData.UseMnemonic = False
        '
        'lblLogDescription
        '
        Me.lblLogDescription.AutoSize = True
        Me.lblLogDescription.Location = New System.Drawing.Point(36, 33)
        Me.lblLogDescription.Name = "lblLogDescription"
        Me.extPopupBase1.SetNeverResize(Me.lblLogDescription, False)
        Me.extPopupBase1.SetRequired(Me.lblLogDescription, False)
        Me.lblLogDescription.Size = New System.Drawing.Size(84, 13)
        Me.lblLogDescription.TabIndex = 4
        Me.lblLogDescription.Text = "Log Description:"
        Me.lblLogDescription.UseMnemonic = False
        '
        'lblStackTrace
        '
        Me.lblStackTrace.AutoSize = True
        Me.lblStackTrace.Location = New System.Drawing.Point(53, 112)
        Me.lblStackTrace.Name = "lblStackTrace"
        Me.extPopupBase1.SetNeverResize(Me.lblStackTrace, False)
        Me.extPopupBase1.SetRequired(Me.lblStackTrace, False)
        Me.lblStackTrace.Size = New System.Drawing.Size(67, 13)
        Me.lblStackTrace.TabIndex = 3
        Me.lblStackTrace.Text = "Stack Trace:"
        Me.lblStackTrace.UseMnemonic = False
        '
        'lblSystemInner
        '
        Me.lblSystemInner.AutoSize = True
        Me.lblSystemInner.Location = New System.Drawing.Point(74, 9)
        Me.lblSystemInner.Name = "lblSystemInner"
        Me.extPopupBase1.SetNeverResize(Me.lblSystemInner, False)
        Me.extPopupBase1.SetRequired(Me.lblSystemInner, False)
        Me.lblSystemInner.Size = New System.Drawing.Size(46, 13)
        Me.lblSystemInner.TabIndex = 0
        Me.lblSystemInner.Text = "System:"
        Me.lblSystemInner.UseMnemonic = False
        '
        'lblLogType
        '
        Me.lblLogType.AutoSize = True
        Me.lblLogType.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogType.Location = New System.Drawing.Point(380, 76)
        Me.lblLogType.Name = "lblLogType"
        Me.extPopupBase1.SetNeverResize(Me.lblLogType, False)
        Me.extPopupBase1.SetRequired(Me.lblLogType, False)
        Me.lblLogType.Size = New System.Drawing.Size(62, 13)
        Me.lblLogType.TabIndex = 22
        Me.lblLogType.Text = "Event Type:"
        Me.lblLogType.UseMnemonic = False
        '
        'lblErrorOccurredOn
        '
        Me.lblErrorOccurredOn.AutoSize = True
        Me.lblErrorOccurredOn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorOccurredOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblErrorOccurredOn.Location = New System.Drawing.Point(343, 47)
        Me.lblErrorOccurredOn.Name = "lblErrorOccurredOn"
        Me.extPopupBase1.SetNeverResize(Me.lblErrorOccurredOn, False)
        Me.extPopupBase1.SetRequired(Me.lblErrorOccurredOn, False)
        Me.lblErrorOccurredOn.Size = New System.Drawing.Size(99, 13)
        Me.lblErrorOccurredOn.TabIndex = 23
        Me.lblErrorOccurredOn.Text = "Event Occurred On:"
        Me.lblErrorOccurredOn.UseMnemonic = False
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserID.Location = New System.Drawing.Point(395, 14)
        Me.lblUserID.Name = "lblUserID"
        Me.extPopupBase1.SetNeverResize(Me.lblUserID, False)
        Me.extPopupBase1.SetRequired(Me.lblUserID, False)
        Me.lblUserID.Size = New System.Drawing.Size(47, 13)
        Me.lblUserID.TabIndex = 24
        Me.lblUserID.Text = "User ID:"
        Me.lblUserID.UseMnemonic = False
        '
        'lblComputerName
        '
        Me.lblComputerName.AutoSize = True
        Me.lblComputerName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputerName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComputerName.Location = New System.Drawing.Point(45, 101)
        Me.lblComputerName.Name = "lblComputerName"
        Me.extPopupBase1.SetNeverResize(Me.lblComputerName, False)
        Me.extPopupBase1.SetRequired(Me.lblComputerName, False)
        Me.lblComputerName.Size = New System.Drawing.Size(88, 13)
        Me.lblComputerName.TabIndex = 25
        Me.lblComputerName.Text = "Computer Name:"
        Me.lblComputerName.UseMnemonic = False
        '
        'lblDBSource
        '
        Me.lblDBSource.AutoSize = True
        Me.lblDBSource.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBSource.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDBSource.Location = New System.Drawing.Point(72, 73)
        Me.lblDBSource.Name = "lblDBSource"
        Me.extPopupBase1.SetNeverResize(Me.lblDBSource, False)
        Me.extPopupBase1.SetRequired(Me.lblDBSource, False)
        Me.lblDBSource.Size = New System.Drawing.Size(60, 13)
        Me.lblDBSource.TabIndex = 26
        Me.lblDBSource.Text = "DB Source:"
        Me.lblDBSource.UseMnemonic = False
        '
        'lblClinicName
        '
        Me.lblClinicName.AutoSize = True
        Me.lblClinicName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClinicName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClinicName.Location = New System.Drawing.Point(69, 47)
        Me.lblClinicName.Name = "lblClinicName"
        Me.extPopupBase1.SetNeverResize(Me.lblClinicName, False)
        Me.extPopupBase1.SetRequired(Me.lblClinicName, False)
        Me.lblClinicName.Size = New System.Drawing.Size(65, 13)
        Me.lblClinicName.TabIndex = 27
        Me.lblClinicName.Text = "Clinic Name:"
        Me.lblClinicName.UseMnemonic = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(383, 549)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblGroupIDData
        '
        Me.lblGroupIDData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "FFIDGrouping", True))
        Me.lblGroupIDData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupIDData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupIDData.Location = New System.Drawing.Point(136, 20)
        Me.lblGroupIDData.Name = "lblGroupIDData"
        Me.extPopupBase1.SetNeverResize(Me.lblGroupIDData, False)
        Me.extPopupBase1.SetRequired(Me.lblGroupIDData, False)
        Me.lblGroupIDData.Size = New System.Drawing.Size(131, 13)
        Me.lblGroupIDData.TabIndex = 29
        Me.lblGroupIDData.UseMnemonic = False
        '
        'lblClinicNameData
        '
        Me.lblClinicNameData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "Name", True))
        Me.lblClinicNameData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClinicNameData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClinicNameData.Location = New System.Drawing.Point(137, 48)
        Me.lblClinicNameData.Name = "lblClinicNameData"
        Me.extPopupBase1.SetNeverResize(Me.lblClinicNameData, False)
        Me.extPopupBase1.SetRequired(Me.lblClinicNameData, False)
        Me.lblClinicNameData.Size = New System.Drawing.Size(200, 13)
        Me.lblClinicNameData.TabIndex = 30
        Me.lblClinicNameData.Text = "Label1"
        Me.lblClinicNameData.UseMnemonic = False
        '
        'lblDBSourceData
        '
        Me.lblDBSourceData.AutoSize = True
        Me.lblDBSourceData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "DBSource", True))
        Me.lblDBSourceData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBSourceData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDBSourceData.Location = New System.Drawing.Point(137, 73)
        Me.lblDBSourceData.Name = "lblDBSourceData"
        Me.extPopupBase1.SetNeverResize(Me.lblDBSourceData, False)
        Me.extPopupBase1.SetRequired(Me.lblDBSourceData, False)
        Me.lblDBSourceData.Size = New System.Drawing.Size(38, 13)
        Me.lblDBSourceData.TabIndex = 31
        Me.lblDBSourceData.Text = "Label1"
        Me.lblDBSourceData.UseMnemonic = False
        '
        'lblComputerNameData
        '
        Me.lblComputerNameData.AutoSize = True
        Me.lblComputerNameData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "Computer", True))
        Me.lblComputerNameData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputerNameData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComputerNameData.Location = New System.Drawing.Point(137, 101)
        Me.lblComputerNameData.Name = "lblComputerNameData"
        Me.extPopupBase1.SetNeverResize(Me.lblComputerNameData, False)
        Me.extPopupBase1.SetRequired(Me.lblComputerNameData, False)
        Me.lblComputerNameData.Size = New System.Drawing.Size(38, 13)
        Me.lblComputerNameData.TabIndex = 32
        Me.lblComputerNameData.Text = "Label1"
        Me.lblComputerNameData.UseMnemonic = False
        '
        'lblUserIDDAta
        '
        Me.lblUserIDDAta.AutoSize = True
        Me.lblUserIDDAta.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "UserID", True))
        Me.lblUserIDDAta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserIDDAta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserIDDAta.Location = New System.Drawing.Point(443, 15)
        Me.lblUserIDDAta.Name = "lblUserIDDAta"
        Me.extPopupBase1.SetNeverResize(Me.lblUserIDDAta, False)
        Me.extPopupBase1.SetRequired(Me.lblUserIDDAta, False)
        Me.lblUserIDDAta.Size = New System.Drawing.Size(38, 13)
        Me.lblUserIDDAta.TabIndex = 33
        Me.lblUserIDDAta.Text = "Label1"
        Me.lblUserIDDAta.UseMnemonic = False
        '
        'lblErrorOccurredOnData
        '
        Me.lblErrorOccurredOnData.AutoSize = True
        Me.lblErrorOccurredOnData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "ErrorDt", True, System.Windows.Forms.DataSourceUpdateMode.Never, "Null", "MM/dd/yyyy hh:mm:ss tt"))
        Me.lblErrorOccurredOnData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorOccurredOnData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblErrorOccurredOnData.Location = New System.Drawing.Point(443, 47)
        Me.lblErrorOccurredOnData.Name = "lblErrorOccurredOnData"
        Me.extPopupBase1.SetNeverResize(Me.lblErrorOccurredOnData, False)
        Me.extPopupBase1.SetRequired(Me.lblErrorOccurredOnData, False)
        Me.lblErrorOccurredOnData.Size = New System.Drawing.Size(38, 13)
        Me.lblErrorOccurredOnData.TabIndex = 34
        Me.lblErrorOccurredOnData.Text = "Label1"
        Me.lblErrorOccurredOnData.UseMnemonic = False
        '
        'lblLogTypeData
        '
        Me.lblLogTypeData.AutoSize = True
        Me.lblLogTypeData.DataBindings.Add(New TALMEBEX.Infrastructure.Control.WicBinding("Text", Me.bsErrorLogDetailPopUp, "ErrorLogType", True))
        Me.lblLogTypeData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogTypeData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogTypeData.Location = New System.Drawing.Point(443, 76)
        Me.lblLogTypeData.Name = "lblLogTypeData"
        Me.extPopupBase1.SetNeverResize(Me.lblLogTypeData, False)
        Me.extPopupBase1.SetRequired(Me.lblLogTypeData, False)
        Me.lblLogTypeData.Size = New System.Drawing.Size(38, 13)
        Me.lblLogTypeData.TabIndex = 35
        Me.lblLogTypeData.Text = "Label1"
        Me.lblLogTypeData.UseMnemonic = False
        '
        'hpHelp
        '
        Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
        '
        'ErrorLogDetailsPopUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.lblLogTypeData)
        Me.Controls.Add(Me.lblErrorOccurredOnData)
        Me.Controls.Add(Me.lblUserIDDAta)
        Me.Controls.Add(Me.lblComputerNameData)
        Me.Controls.Add(Me.lblDBSourceData)
        Me.Controls.Add(Me.lblClinicNameData)
        Me.Controls.Add(Me.lblGroupIDData)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblClinicName)
        Me.Controls.Add(Me.lblDBSource)
        Me.Controls.Add(Me.lblComputerName)
        Me.Controls.Add(Me.lblUserID)
        Me.Controls.Add(Me.lblErrorOccurredOn)
        Me.Controls.Add(Me.lblLogType)
        Me.Controls.Add(Me.panErrorInfo)
        Me.Controls.Add(Me.lblGroupID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.hpHelp.SetHelpKeyword(Me, "/System_Administration_Panels/System_Wide_Panels/Error_Log_Details_Pop-up_Windo" & _
                "w.htm")
        Me.hpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "ErrorLogDetailsPopUp"
        Me.hpHelp.SetShowHelp(Me, True)
        Me.Text = "Event Log Details"
        Me.Controls.SetChildIndex(Me.lblGroupID, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedDate, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
        Me.Controls.SetChildIndex(Me.panErrorInfo, 0)
        Me.Controls.SetChildIndex(Me.lblLogType, 0)
        Me.Controls.SetChildIndex(Me.lblErrorOccurredOn, 0)
        Me.Controls.SetChildIndex(Me.lblUserID, 0)
        Me.Controls.SetChildIndex(Me.lblComputerName, 0)
        Me.Controls.SetChildIndex(Me.lblDBSource, 0)
        Me.Controls.SetChildIndex(Me.lblClinicName, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.lblGroupIDData, 0)
        Me.Controls.SetChildIndex(Me.lblClinicNameData, 0)
        Me.Controls.SetChildIndex(Me.lblDBSourceData, 0)
        Me.Controls.SetChildIndex(Me.lblComputerNameData, 0)
        Me.Controls.SetChildIndex(Me.lblUserIDDAta, 0)
        Me.Controls.SetChildIndex(Me.lblErrorOccurredOnData, 0)
        Me.Controls.SetChildIndex(Me.lblLogTypeData, 0)
        Me.panErrorInfo.ResumeLayout(False)
        Me.panErrorInfo.PerformLayout()
        CType(Me.bsErrorLogDetailPopUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGroupID As System.Windows.Forms.Label
    Friend WithEvents panErrorInfo As System.Windows.Forms.Panel
    Friend WithEvents lblLogType As System.Windows.Forms.Label
    Friend WithEvents lblErrorOccurredOn As System.Windows.Forms.Label
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents lblComputerName As System.Windows.Forms.Label
    Friend WithEvents lblDBSource As System.Windows.Forms.Label
    Friend WithEvents lblClinicName As System.Windows.Forms.Label
    Friend WithEvents lblStackTrace As System.Windows.Forms.Label
    Friend WithEvents lblSystemInner As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblGroupIDData As System.Windows.Forms.Label
    Friend WithEvents lblClinicNameData As System.Windows.Forms.Label
    Friend WithEvents lblDBSourceData As System.Windows.Forms.Label
    Friend WithEvents lblComputerNameData As System.Windows.Forms.Label
    Friend WithEvents lblUserIDDAta As System.Windows.Forms.Label
    Friend WithEvents lblErrorOccurredOnData As System.Windows.Forms.Label
    Friend WithEvents lblSystemInnerData As System.Windows.Forms.Label
    Friend WithEvents lblLogTypeData As System.Windows.Forms.Label
    Friend WithEvents bsErrorLogDetailPopUp As System.Windows.Forms.BindingSource
    Friend WithEvents extPopupBase1 As TALMEBEX.Infrastructure.Control.WICExtender
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents lblLogDescription As System.Windows.Forms.Label
    Friend WithEvents rtbStackTraceData As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbLogDescriptionData As System.Windows.Forms.RichTextBox
End Class
