<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorLogs
    Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Form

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.lblGroupID = New System.Windows.Forms.Label()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.lblDBSource = New System.Windows.Forms.Label()
        Me.lblComputerName = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.lblLAClinic = New System.Windows.Forms.Label()
        Me.cboLAClinic = New TALMEBEX.Infrastructure.Control.WICComboBox()
        Me.dtmStartDate = New TALMEBEX.Infrastructure.Control.WICDateTimePicker()
        Me.dtmEndDate = New TALMEBEX.Infrastructure.Control.WICDateTimePicker()
        Me.txtComputerNameMain = New System.Windows.Forms.TextBox()
        Me.txtGroupIDMain = New System.Windows.Forms.TextBox()
        Me.lblUserIDMain = New System.Windows.Forms.TextBox()
        Me.lblDBSourceMain = New System.Windows.Forms.TextBox()
        Me.grdErrors = New TALMEBEX.Infrastructure.Control.WICDataGridView()
        Me.lblDetails = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.txtGroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtUserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtClinicName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtErrorDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtComputerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDBSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtErrorType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFIDGroupingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StackTraceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorLogTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComputerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InsertDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsNewDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IsChangedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OriginalValuesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifiedUserNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifiedDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsErrorLog = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpErrorLogSearch = New System.Windows.Forms.GroupBox()
        Me.btnLoadRefresh = New System.Windows.Forms.Button()
        Me.extBase = New TALMEBEX.Infrastructure.Control.WICExtender(Me.components)
        Me.lblReceivingDetails = New System.Windows.Forms.Label()
        Me.hpHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.grdErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsErrorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpErrorLogSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblmodifiedDate
        '
        Me.lblmodifiedDate.Location = New System.Drawing.Point(696, 476)
        Me.extBase.SetNeverResize(Me.lblmodifiedDate, False)
        Me.extBase.SetRequired(Me.lblmodifiedDate, False)
        Me.lblmodifiedDate.UseMnemonic = False
        '
        'lblModifiedUser
        '
        Me.lblModifiedUser.Location = New System.Drawing.Point(16, 476)
        Me.extBase.SetNeverResize(Me.lblModifiedUser, False)
        Me.extBase.SetRequired(Me.lblModifiedUser, False)
        Me.lblModifiedUser.UseMnemonic = False
        '
        'txtFocus
        '
        Me.extBase.SetCanBeNegative(Me.txtFocus, False)
        Me.extBase.SetIntegerLength(Me.txtFocus, CType(0, Byte))
        Me.txtFocus.TabIndex = 5
        Me.extBase.SetValueType(Me.txtFocus, TALMEBEX.Infrastructure.Control.AcceptedType.TextBox)
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Location = New System.Drawing.Point(455, 58)
        Me.lblEndDate.Name = "lblEndDate"
        Me.extBase.SetNeverResize(Me.lblEndDate, False)
        Me.extBase.SetRequired(Me.lblEndDate, False)
        Me.lblEndDate.Size = New System.Drawing.Size(51, 13)
        Me.lblEndDate.TabIndex = 10
        Me.lblEndDate.Text = "End Date"
        Me.lblEndDate.UseMnemonic = False
        '
        'lblGroupID
        '
        Me.lblGroupID.AutoSize = True
        Me.lblGroupID.Location = New System.Drawing.Point(456, 88)
        Me.lblGroupID.Name = "lblGroupID"
        Me.extBase.SetNeverResize(Me.lblGroupID, False)
        Me.extBase.SetRequired(Me.lblGroupID, False)
        Me.lblGroupID.Size = New System.Drawing.Size(50, 13)
        Me.lblGroupID.TabIndex = 12
        Me.lblGroupID.Text = "Group ID"
        Me.lblGroupID.UseMnemonic = False
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Location = New System.Drawing.Point(463, 26)
        Me.lblUserID.Name = "lblUserID"
        Me.extBase.SetNeverResize(Me.lblUserID, False)
        Me.extBase.SetRequired(Me.lblUserID, False)
        Me.lblUserID.Size = New System.Drawing.Size(43, 13)
        Me.lblUserID.TabIndex = 8
        Me.lblUserID.Text = "User ID"
        Me.lblUserID.UseMnemonic = False
        '
        'lblDBSource
        '
        Me.lblDBSource.AutoSize = True
        Me.lblDBSource.Location = New System.Drawing.Point(49, 119)
        Me.lblDBSource.Name = "lblDBSource"
        Me.extBase.SetNeverResize(Me.lblDBSource, False)
        Me.extBase.SetRequired(Me.lblDBSource, False)
        Me.lblDBSource.Size = New System.Drawing.Size(56, 13)
        Me.lblDBSource.TabIndex = 6
        Me.lblDBSource.Text = "DB Source"
        Me.lblDBSource.UseMnemonic = False
        '
        'lblComputerName
        '
        Me.lblComputerName.AutoSize = True
        Me.lblComputerName.Location = New System.Drawing.Point(21, 88)
        Me.lblComputerName.Name = "lblComputerName"
        Me.extBase.SetNeverResize(Me.lblComputerName, False)
        Me.extBase.SetRequired(Me.lblComputerName, False)
        Me.lblComputerName.Size = New System.Drawing.Size(84, 13)
        Me.lblComputerName.TabIndex = 4
        Me.lblComputerName.Text = "Computer Name"
        Me.lblComputerName.UseMnemonic = False
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(48, 58)
        Me.lblStartDate.Name = "lblStartDate"
        Me.extBase.SetNeverResize(Me.lblStartDate, False)
        Me.extBase.SetRequired(Me.lblStartDate, False)
        Me.lblStartDate.Size = New System.Drawing.Size(57, 13)
        Me.lblStartDate.TabIndex = 2
        Me.lblStartDate.Text = "Start Date"
        Me.lblStartDate.UseMnemonic = False
        '
        'lblLAClinic
        '
        Me.lblLAClinic.AutoSize = True
        Me.lblLAClinic.Location = New System.Drawing.Point(59, 26)
        Me.lblLAClinic.Name = "lblLAClinic"
        Me.extBase.SetNeverResize(Me.lblLAClinic, False)
        Me.extBase.SetRequired(Me.lblLAClinic, False)
        Me.lblLAClinic.Size = New System.Drawing.Size(47, 13)
        Me.lblLAClinic.TabIndex = 0
        Me.lblLAClinic.Text = "LA/Clinic"
        Me.lblLAClinic.UseMnemonic = False
        '
        'cboLAClinic
        '
        Me.cboLAClinic.AllowNull = False
        Me.cboLAClinic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLAClinic.FormattingEnabled = True
        Me.cboLAClinic.Location = New System.Drawing.Point(109, 22)
        Me.cboLAClinic.MyActiveList = Nothing
        Me.cboLAClinic.MyList = Nothing
        Me.cboLAClinic.Name = "cboLAClinic"
        Me.cboLAClinic.ReadOnly = False
        Me.cboLAClinic.Size = New System.Drawing.Size(295, 21)
        Me.cboLAClinic.TabIndex = 1
        Me.cboLAClinic.Type = TALMEBEX.Infrastructure.Control.AcceptedType.TextBox
        '
        'dtmStartDate
        '
        Me.dtmStartDate.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.String
        Me.dtmStartDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtmStartDate.CalendarMonthBackground = System.Drawing.Color.FloralWhite
        Me.dtmStartDate.CanBeNull = False
        Me.dtmStartDate.CustomFormat = "MM/dd/yyyy"
        Me.dtmStartDate.DateAsSaved = New System.DateTimeOffset(New Date(1, 1, 1, 0, 0, 0, 0), System.TimeSpan.Parse("00:00:00"))
        Me.dtmStartDate.DateOnly = New Date(2008, 3, 3, 0, 0, 0, 0)
        Me.dtmStartDate.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.MinimumToMaximumWIC
        Me.dtmStartDate.IncompleteDate = False
        Me.dtmStartDate.Location = New System.Drawing.Point(109, 54)
        Me.dtmStartDate.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
        Me.dtmStartDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtmStartDate.Name = "dtmStartDate"
        Me.dtmStartDate.NullableDateAsSaved = New System.DateTimeOffset(New Date(1, 1, 1, 0, 0, 0, 0), System.TimeSpan.Parse("00:00:00"))
        Me.dtmStartDate.Offset = New System.DateTimeOffset(New Date(2008, 3, 3, 16, 7, 0, 0), System.TimeSpan.Parse("-05:00:00"))
        Me.dtmStartDate.ReadOnly = False
        Me.dtmStartDate.Size = New System.Drawing.Size(96, 20)
        Me.dtmStartDate.SuppressValidation = False
        Me.dtmStartDate.TabIndex = 3
        Me.dtmStartDate.UseTime = False
        Me.dtmStartDate.UseUTC = False
        Me.dtmStartDate.UsingShortDate = False
        Me.dtmStartDate.Value = New Date(2008, 3, 3, 16, 7, 0, 0)
        '
        'dtmEndDate
        '
        Me.dtmEndDate.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.String
        Me.dtmEndDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtmEndDate.CalendarMonthBackground = System.Drawing.Color.FloralWhite
        Me.dtmEndDate.CanBeNull = True
        Me.dtmEndDate.CustomFormat = "MM/dd/yyyy"
        Me.dtmEndDate.DateAsSaved = New System.DateTimeOffset(New Date(1, 1, 1, 0, 0, 0, 0), System.TimeSpan.Parse("00:00:00"))
        Me.dtmEndDate.DateOnly = New Date(CType(0, Long))
        Me.dtmEndDate.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.MinimumToMaximumWIC
        Me.dtmEndDate.IncompleteDate = False
        Me.dtmEndDate.Location = New System.Drawing.Point(512, 54)
        Me.dtmEndDate.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
        Me.dtmEndDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtmEndDate.Name = "dtmEndDate"
        Me.dtmEndDate.NullableDateAsSaved = New System.DateTimeOffset(New Date(1, 1, 1, 0, 0, 0, 0), System.TimeSpan.Parse("00:00:00"))
        Me.dtmEndDate.Offset = New System.DateTimeOffset(New Date(1, 1, 1, 0, 0, 0, 0), System.TimeSpan.Parse("-05:00:00"))
        Me.dtmEndDate.ReadOnly = False
        Me.dtmEndDate.Size = New System.Drawing.Size(100, 20)
        Me.dtmEndDate.SuppressValidation = False
        Me.dtmEndDate.TabIndex = 4
        Me.dtmEndDate.UseTime = False
        Me.dtmEndDate.UseUTC = False
        Me.dtmEndDate.UsingShortDate = False
        Me.dtmEndDate.Value = New Date(CType(0, Long))
        '
        'txtComputerNameMain
        '
        Me.extBase.SetCanBeNegative(Me.txtComputerNameMain, False)
        Me.extBase.SetIntegerLength(Me.txtComputerNameMain, CType(100, Byte))
        Me.txtComputerNameMain.Location = New System.Drawing.Point(109, 84)
        Me.txtComputerNameMain.MaxLength = 100
        Me.txtComputerNameMain.Name = "txtComputerNameMain"
        Me.txtComputerNameMain.Size = New System.Drawing.Size(236, 20)
        Me.txtComputerNameMain.TabIndex = 5
        Me.extBase.SetValueType(Me.txtComputerNameMain, TALMEBEX.Infrastructure.Control.AcceptedType.TextBox)
        '
        'txtGroupIDMain
        '
        Me.extBase.SetCanBeNegative(Me.txtGroupIDMain, False)
        Me.extBase.SetIntegerLength(Me.txtGroupIDMain, CType(9, Byte))
        Me.txtGroupIDMain.Location = New System.Drawing.Point(512, 84)
        Me.txtGroupIDMain.MaxLength = 9
        Me.txtGroupIDMain.Name = "txtGroupIDMain"
        Me.txtGroupIDMain.Size = New System.Drawing.Size(100, 20)
        Me.txtGroupIDMain.TabIndex = 6
        Me.extBase.SetValueType(Me.txtGroupIDMain, TALMEBEX.Infrastructure.Control.AcceptedType.Number)
        '
        'lblUserIDMain
        '
        Me.extBase.SetCanBeNegative(Me.lblUserIDMain, False)
        Me.extBase.SetIntegerLength(Me.lblUserIDMain, CType(60, Byte))
        Me.lblUserIDMain.Location = New System.Drawing.Point(512, 22)
        Me.lblUserIDMain.MaxLength = 60
        Me.lblUserIDMain.Name = "lblUserIDMain"
        Me.lblUserIDMain.Size = New System.Drawing.Size(243, 20)
        Me.lblUserIDMain.TabIndex = 2
        Me.extBase.SetValueType(Me.lblUserIDMain, TALMEBEX.Infrastructure.Control.AcceptedType.TextBox)
        '
        'lblDBSourceMain
        '
        Me.extBase.SetCanBeNegative(Me.lblDBSourceMain, False)
        Me.extBase.SetIntegerLength(Me.lblDBSourceMain, CType(25, Byte))
        Me.lblDBSourceMain.Location = New System.Drawing.Point(109, 116)
        Me.lblDBSourceMain.MaxLength = 25
        Me.lblDBSourceMain.Name = "lblDBSourceMain"
        Me.lblDBSourceMain.Size = New System.Drawing.Size(173, 20)
        Me.lblDBSourceMain.TabIndex = 7
        Me.extBase.SetValueType(Me.lblDBSourceMain, TALMEBEX.Infrastructure.Control.AcceptedType.TextBox)
        '
        'grdErrors
        '
        Me.grdErrors.AddRowButton = Nothing
        Me.grdErrors.AllowUserToAddRows = False
        Me.grdErrors.AllowUserToDeleteRows = False
        Me.grdErrors.AllowUserToResizeColumns = False
        Me.grdErrors.AllowUserToResizeRows = False
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle52.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdErrors.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle52
        Me.grdErrors.AutoGenerateColumns = False
        Me.grdErrors.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdErrors.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdErrors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.grdErrors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdErrors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.lblDetails, Me.txtGroupID, Me.txtUserID, Me.txtClinicName, Me.txtErrorDate, Me.txtComputerName, Me.txtDBSource, Me.txtErrorType, Me.FFIDGroupingDataGridViewTextBoxColumn, Me.IDDataGridViewTextBoxColumn, Me.StackTraceDataGridViewTextBoxColumn, Me.ErrorLogTypeDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn, Me.ComputerDataGridViewTextBoxColumn, Me.SessionIDDataGridViewTextBoxColumn, Me.SourceDataGridViewTextBoxColumn, Me.ErrorDtDataGridViewTextBoxColumn, Me.InsertDtDataGridViewTextBoxColumn, Me.DBSourceDataGridViewTextBoxColumn, Me.IsNewDataGridViewCheckBoxColumn, Me.IsChangedDataGridViewCheckBoxColumn, Me.OriginalValuesDataGridViewTextBoxColumn, Me.ModifiedUserNameDataGridViewTextBoxColumn, Me.ModifiedDateDataGridViewTextBoxColumn})
        Me.grdErrors.DataSource = Me.bsErrorLog
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdErrors.DefaultCellStyle = DataGridViewCellStyle54
        Me.grdErrors.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdErrors.EnableHeadersVisualStyles = False
        Me.grdErrors.GridColor = System.Drawing.SystemColors.Control
        Me.grdErrors.Location = New System.Drawing.Point(0, 230)
        Me.grdErrors.MultiSelect = False
        Me.grdErrors.Name = "grdErrors"
        Me.grdErrors.RemoveRowButton = Nothing
        Me.grdErrors.RowEditing = -1
        Me.grdErrors.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdErrors.RowHeadersDefaultCellStyle = DataGridViewCellStyle55
        Me.grdErrors.RowHeadersWidth = 21
        Me.grdErrors.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle56.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.grdErrors.RowsDefaultCellStyle = DataGridViewCellStyle56
        Me.grdErrors.RowValid = True
        Me.grdErrors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdErrors.Size = New System.Drawing.Size(770, 249)
        Me.grdErrors.TabIndex = 2
        '
        'lblDetails
        '
        Me.lblDetails.Frozen = True
        Me.lblDetails.HeaderText = "Details"
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.ReadOnly = True
        Me.lblDetails.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lblDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.lblDetails.Text = "Details"
        Me.lblDetails.UseColumnTextForLinkValue = True
        Me.lblDetails.Width = 70
        '
        'txtGroupID
        '
        Me.txtGroupID.DataPropertyName = "FFIDGrouping"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.txtGroupID.DefaultCellStyle = DataGridViewCellStyle57
        Me.txtGroupID.HeaderText = "Group ID"
        Me.txtGroupID.MaxInputLength = 9
        Me.txtGroupID.Name = "txtGroupID"
        Me.txtGroupID.ReadOnly = True
        Me.txtGroupID.Width = 70
        '
        'txtUserID
        '
        Me.txtUserID.DataPropertyName = "UserID"
        Me.txtUserID.HeaderText = "User ID"
        Me.txtUserID.MaxInputLength = 20
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.ReadOnly = True
        '
        'txtClinicName
        '
        Me.txtClinicName.DataPropertyName = "Name"
        Me.txtClinicName.HeaderText = "Clinic Name"
        Me.txtClinicName.MaxInputLength = 50
        Me.txtClinicName.Name = "txtClinicName"
        Me.txtClinicName.ReadOnly = True
        Me.txtClinicName.Width = 120
        '
        'txtErrorDate
        '
        Me.txtErrorDate.DataPropertyName = "ErrorDt"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.Format = "MM/dd/yyyy"
        DataGridViewCellStyle58.NullValue = Nothing
        Me.txtErrorDate.DefaultCellStyle = DataGridViewCellStyle58
        Me.txtErrorDate.HeaderText = "Event Date"
        Me.txtErrorDate.Name = "txtErrorDate"
        Me.txtErrorDate.ReadOnly = True
        Me.txtErrorDate.Width = 80
        '
        'txtComputerName
        '
        Me.txtComputerName.DataPropertyName = "Computer"
        Me.txtComputerName.HeaderText = "Computer Name"
        Me.txtComputerName.MaxInputLength = 100
        Me.txtComputerName.Name = "txtComputerName"
        Me.txtComputerName.ReadOnly = True
        Me.txtComputerName.Width = 120
        '
        'txtDBSource
        '
        Me.txtDBSource.DataPropertyName = "DBSource"
        Me.txtDBSource.HeaderText = "DB Source"
        Me.txtDBSource.Name = "txtDBSource"
        Me.txtDBSource.ReadOnly = True
        Me.txtDBSource.Width = 120
        '
        'txtErrorType
        '
        Me.txtErrorType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.txtErrorType.DataPropertyName = "ErrorLogType"
        Me.txtErrorType.HeaderText = "Event Type"
        Me.txtErrorType.MaxInputLength = 25
        Me.txtErrorType.MinimumWidth = 100
        Me.txtErrorType.Name = "txtErrorType"
        Me.txtErrorType.ReadOnly = True
        '
        'FFIDGroupingDataGridViewTextBoxColumn
        '
        Me.FFIDGroupingDataGridViewTextBoxColumn.DataPropertyName = "FFIDGrouping"
        Me.FFIDGroupingDataGridViewTextBoxColumn.HeaderText = "FFIDGrouping"
        Me.FFIDGroupingDataGridViewTextBoxColumn.Name = "FFIDGroupingDataGridViewTextBoxColumn"
        Me.FFIDGroupingDataGridViewTextBoxColumn.Visible = False
        '
        'IDDataGridViewTextBoxColumn
        '
        Me.IDDataGridViewTextBoxColumn.DataPropertyName = "ID"
        Me.IDDataGridViewTextBoxColumn.HeaderText = "ID"
        Me.IDDataGridViewTextBoxColumn.Name = "IDDataGridViewTextBoxColumn"
        Me.IDDataGridViewTextBoxColumn.Visible = False
        '
        'StackTraceDataGridViewTextBoxColumn
        '
        Me.StackTraceDataGridViewTextBoxColumn.DataPropertyName = "StackTrace"
        Me.StackTraceDataGridViewTextBoxColumn.HeaderText = "StackTrace"
        Me.StackTraceDataGridViewTextBoxColumn.Name = "StackTraceDataGridViewTextBoxColumn"
        Me.StackTraceDataGridViewTextBoxColumn.Visible = False
        '
        'ErrorLogTypeDataGridViewTextBoxColumn
        '
        Me.ErrorLogTypeDataGridViewTextBoxColumn.DataPropertyName = "ErrorLogType"
        Me.ErrorLogTypeDataGridViewTextBoxColumn.HeaderText = "ErrorLogType"
        Me.ErrorLogTypeDataGridViewTextBoxColumn.Name = "ErrorLogTypeDataGridViewTextBoxColumn"
        Me.ErrorLogTypeDataGridViewTextBoxColumn.Visible = False
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.Visible = False
        '
        'ComputerDataGridViewTextBoxColumn
        '
        Me.ComputerDataGridViewTextBoxColumn.DataPropertyName = "Computer"
        Me.ComputerDataGridViewTextBoxColumn.HeaderText = "Computer"
        Me.ComputerDataGridViewTextBoxColumn.Name = "ComputerDataGridViewTextBoxColumn"
        Me.ComputerDataGridViewTextBoxColumn.Visible = False
        '
        'SessionIDDataGridViewTextBoxColumn
        '
        Me.SessionIDDataGridViewTextBoxColumn.DataPropertyName = "SessionID"
        Me.SessionIDDataGridViewTextBoxColumn.HeaderText = "SessionID"
        Me.SessionIDDataGridViewTextBoxColumn.Name = "SessionIDDataGridViewTextBoxColumn"
        Me.SessionIDDataGridViewTextBoxColumn.Visible = False
        '
        'SourceDataGridViewTextBoxColumn
        '
        Me.SourceDataGridViewTextBoxColumn.DataPropertyName = "Source"
        Me.SourceDataGridViewTextBoxColumn.HeaderText = "Source"
        Me.SourceDataGridViewTextBoxColumn.Name = "SourceDataGridViewTextBoxColumn"
        Me.SourceDataGridViewTextBoxColumn.Visible = False
        '
        'ErrorDtDataGridViewTextBoxColumn
        '
        Me.ErrorDtDataGridViewTextBoxColumn.DataPropertyName = "ErrorDt"
        Me.ErrorDtDataGridViewTextBoxColumn.HeaderText = "ErrorDt"
        Me.ErrorDtDataGridViewTextBoxColumn.Name = "ErrorDtDataGridViewTextBoxColumn"
        Me.ErrorDtDataGridViewTextBoxColumn.Visible = False
        '
        'InsertDtDataGridViewTextBoxColumn
        '
        Me.InsertDtDataGridViewTextBoxColumn.DataPropertyName = "InsertDt"
        Me.InsertDtDataGridViewTextBoxColumn.HeaderText = "InsertDt"
        Me.InsertDtDataGridViewTextBoxColumn.Name = "InsertDtDataGridViewTextBoxColumn"
        Me.InsertDtDataGridViewTextBoxColumn.Visible = False
        '
        'DBSourceDataGridViewTextBoxColumn
        '
        Me.DBSourceDataGridViewTextBoxColumn.DataPropertyName = "DBSource"
        Me.DBSourceDataGridViewTextBoxColumn.HeaderText = "DBSource"
        Me.DBSourceDataGridViewTextBoxColumn.Name = "DBSourceDataGridViewTextBoxColumn"
        Me.DBSourceDataGridViewTextBoxColumn.Visible = False
        '
        'IsNewDataGridViewCheckBoxColumn
        '
        Me.IsNewDataGridViewCheckBoxColumn.DataPropertyName = "isNew"
        Me.IsNewDataGridViewCheckBoxColumn.HeaderText = "isNew"
        Me.IsNewDataGridViewCheckBoxColumn.Name = "IsNewDataGridViewCheckBoxColumn"
        Me.IsNewDataGridViewCheckBoxColumn.ReadOnly = True
        Me.IsNewDataGridViewCheckBoxColumn.Visible = False
        '
        'IsChangedDataGridViewCheckBoxColumn
        '
        Me.IsChangedDataGridViewCheckBoxColumn.DataPropertyName = "isChanged"
        Me.IsChangedDataGridViewCheckBoxColumn.HeaderText = "isChanged"
        Me.IsChangedDataGridViewCheckBoxColumn.Name = "IsChangedDataGridViewCheckBoxColumn"
        Me.IsChangedDataGridViewCheckBoxColumn.Visible = False
        '
        'OriginalValuesDataGridViewTextBoxColumn
        '
        Me.OriginalValuesDataGridViewTextBoxColumn.DataPropertyName = "OriginalValues"
        Me.OriginalValuesDataGridViewTextBoxColumn.HeaderText = "OriginalValues"
        Me.OriginalValuesDataGridViewTextBoxColumn.Name = "OriginalValuesDataGridViewTextBoxColumn"
        Me.OriginalValuesDataGridViewTextBoxColumn.Visible = False
        '
        'ModifiedUserNameDataGridViewTextBoxColumn
        '
        Me.ModifiedUserNameDataGridViewTextBoxColumn.DataPropertyName = "ModifiedUserName"
        Me.ModifiedUserNameDataGridViewTextBoxColumn.HeaderText = "ModifiedUserName"
        Me.ModifiedUserNameDataGridViewTextBoxColumn.Name = "ModifiedUserNameDataGridViewTextBoxColumn"
        Me.ModifiedUserNameDataGridViewTextBoxColumn.Visible = False
        '
        'ModifiedDateDataGridViewTextBoxColumn
        '
        Me.ModifiedDateDataGridViewTextBoxColumn.DataPropertyName = "ModifiedDate"
        Me.ModifiedDateDataGridViewTextBoxColumn.HeaderText = "ModifiedDate"
        Me.ModifiedDateDataGridViewTextBoxColumn.Name = "ModifiedDateDataGridViewTextBoxColumn"
        Me.ModifiedDateDataGridViewTextBoxColumn.Visible = False
        '
        'bsErrorLog
        '
        Me.bsErrorLog.DataMember = "cSearchErrorLogsList"
        Me.bsErrorLog.DataSource = GetType(TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities.cErrorLogSearchResultsDatasetEntity)
        '
        'grpErrorLogSearch
        '
        Me.grpErrorLogSearch.Controls.Add(Me.btnLoadRefresh)
        Me.grpErrorLogSearch.Controls.Add(Me.lblUserID)
        Me.grpErrorLogSearch.Controls.Add(Me.lblDBSourceMain)
        Me.grpErrorLogSearch.Controls.Add(Me.lblUserIDMain)
        Me.grpErrorLogSearch.Controls.Add(Me.txtComputerNameMain)
        Me.grpErrorLogSearch.Controls.Add(Me.dtmStartDate)
        Me.grpErrorLogSearch.Controls.Add(Me.txtGroupIDMain)
        Me.grpErrorLogSearch.Controls.Add(Me.cboLAClinic)
        Me.grpErrorLogSearch.Controls.Add(Me.lblEndDate)
        Me.grpErrorLogSearch.Controls.Add(Me.lblLAClinic)
        Me.grpErrorLogSearch.Controls.Add(Me.lblGroupID)
        Me.grpErrorLogSearch.Controls.Add(Me.lblStartDate)
        Me.grpErrorLogSearch.Controls.Add(Me.dtmEndDate)
        Me.grpErrorLogSearch.Controls.Add(Me.lblComputerName)
        Me.grpErrorLogSearch.Controls.Add(Me.lblDBSource)
        Me.grpErrorLogSearch.Location = New System.Drawing.Point(1, 32)
        Me.grpErrorLogSearch.Name = "grpErrorLogSearch"
        Me.grpErrorLogSearch.Size = New System.Drawing.Size(789, 166)
        Me.grpErrorLogSearch.TabIndex = 0
        Me.grpErrorLogSearch.TabStop = False
        Me.grpErrorLogSearch.Text = "Event Log Search"
        '
        'btnLoadRefresh
        '
        Me.btnLoadRefresh.Location = New System.Drawing.Point(676, 125)
        Me.btnLoadRefresh.Name = "btnLoadRefresh"
        Me.btnLoadRefresh.Size = New System.Drawing.Size(90, 23)
        Me.btnLoadRefresh.TabIndex = 8
        Me.btnLoadRefresh.Text = "&Load/Refresh"
        Me.btnLoadRefresh.UseVisualStyleBackColor = True
        '
        'lblReceivingDetails
        '
        Me.lblReceivingDetails.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblReceivingDetails.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceivingDetails.Location = New System.Drawing.Point(0, 217)
        Me.lblReceivingDetails.Name = "lblReceivingDetails"
        Me.extBase.SetNeverResize(Me.lblReceivingDetails, False)
        Me.extBase.SetRequired(Me.lblReceivingDetails, False)
        Me.lblReceivingDetails.Size = New System.Drawing.Size(770, 13)
        Me.lblReceivingDetails.TabIndex = 1
        Me.lblReceivingDetails.Text = "Events"
        Me.lblReceivingDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReceivingDetails.UseMnemonic = False
        '
        'hpHelp
        '
        Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
        '
        'ErrorLogs
        '
        Me.AcceptButton = Me.btnLoadRefresh
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.lblReceivingDetails)
        Me.Controls.Add(Me.grdErrors)
        Me.Controls.Add(Me.grpErrorLogSearch)
        Me.HeaderText = "Event Logs"
        Me.hpHelp.SetHelpKeyword(Me, "/System_Administration_Panels/System_Wide_Panels/Error_Logs_Panel.htm")
        Me.hpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "ErrorLogs"
        Me.hpHelp.SetShowHelp(Me, True)
        Me.Controls.SetChildIndex(Me.txtFocus, 0)
        Me.Controls.SetChildIndex(Me.grpErrorLogSearch, 0)
        Me.Controls.SetChildIndex(Me.lblmodifiedDate, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
        Me.Controls.SetChildIndex(Me.grdErrors, 0)
        Me.Controls.SetChildIndex(Me.lblReceivingDetails, 0)
        CType(Me.grdErrors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsErrorLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpErrorLogSearch.ResumeLayout(False)
        Me.grpErrorLogSearch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblGroupID As System.Windows.Forms.Label
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents lblDBSource As System.Windows.Forms.Label
    Friend WithEvents lblComputerName As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblLAClinic As System.Windows.Forms.Label
    Friend WithEvents cboLAClinic As TALMEBEX.Infrastructure.Control.WICComboBox
    Friend WithEvents dtmStartDate As TALMEBEX.Infrastructure.Control.WICDateTimePicker
    Friend WithEvents dtmEndDate As TALMEBEX.Infrastructure.Control.WICDateTimePicker
    Friend WithEvents txtComputerNameMain As System.Windows.Forms.TextBox
    Friend WithEvents txtGroupIDMain As System.Windows.Forms.TextBox
    Friend WithEvents lblUserIDMain As System.Windows.Forms.TextBox
    Friend WithEvents lblDBSourceMain As System.Windows.Forms.TextBox
    Friend WithEvents grdErrors As TALMEBEX.Infrastructure.Control.WICDataGridView
    Friend WithEvents grpErrorLogSearch As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoadRefresh As System.Windows.Forms.Button
    Friend WithEvents extBase As TALMEBEX.Infrastructure.Control.WICExtender
    Friend WithEvents bsErrorLog As System.Windows.Forms.BindingSource
    Friend WithEvents FacilityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SystemDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InsertStfpIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblReceivingDetails As System.Windows.Forms.Label
    Friend WithEvents lblDetails As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents txtGroupID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtUserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtClinicName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtErrorDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtComputerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtDBSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtErrorType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFIDGroupingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PublicErrorCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PublicErrorDcDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StackTraceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorLogTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SystemErrorCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComputerDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InsertDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsNewDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IsChangedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents OriginalValuesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifiedUserNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifiedDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider

End Class
