Namespace MPTyro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TyroClaimDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TyroClaimDetails))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grdClaimItems = New DevExpress.XtraGrid.GridControl()
        Me.gvItems = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colItemOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemAppointmentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemAppointmentDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddAppointmentDate = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemDes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBodyPart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colServiceType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddItemServiceType = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colClaimAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddCurrencyTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colRebateAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLodgeClaim = New DevExpress.XtraEditors.SimpleButton()
        Me.txtProviderName = New DevExpress.XtraEditors.TextEdit()
        Me.txtProviderNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtClaimItemCount = New DevExpress.XtraEditors.TextEdit()
        Me.txtTotalClaimAmount = New DevExpress.XtraEditors.TextEdit()
        Me.txtServiceType = New DevExpress.XtraEditors.TextEdit()
        Me.txtHFFamilyNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtTotalRebateAmount = New DevExpress.XtraEditors.TextEdit()
        Me.txtTotalGapAmount = New DevExpress.XtraEditors.TextEdit()
        Me.btnClaimCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoEditClaimDetails = New DevExpress.XtraEditors.MemoEdit()
        Me.txtInvoiceID = New DevExpress.XtraEditors.TextEdit()
        Me.txtInvoiceDate = New DevExpress.XtraEditors.TextEdit()
        Me.txtHealthFund = New DevExpress.XtraEditors.TextEdit()
        Me.MedicareBase = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.lcgPatient = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lciInvoiceId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciInvoiceDate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.btnCancelLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DxValidationProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.LayoutViewField26 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField27 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField28 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField29 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField30 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField31 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField32 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField33 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField34 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField35 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField36 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField37 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField38 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField39 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField40 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField41 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField42 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField43 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField44 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField45 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutViewField46 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField47 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutViewField48 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField49 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewField50 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grdClaimItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddAppointmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddItemServiceType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddCurrencyTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProviderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProviderNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClaimItemCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalClaimAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtServiceType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHFFamilyNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalRebateAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalGapAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditClaimDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvoiceID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvoiceDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHealthFund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicareBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciInvoiceId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciInvoiceDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCancelLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewField50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.grdClaimItems)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnLodgeClaim)
        Me.LayoutControl1.Controls.Add(Me.txtProviderName)
        Me.LayoutControl1.Controls.Add(Me.txtProviderNo)
        Me.LayoutControl1.Controls.Add(Me.txtClaimItemCount)
        Me.LayoutControl1.Controls.Add(Me.txtTotalClaimAmount)
        Me.LayoutControl1.Controls.Add(Me.txtServiceType)
        Me.LayoutControl1.Controls.Add(Me.txtHFFamilyNo)
        Me.LayoutControl1.Controls.Add(Me.txtTotalRebateAmount)
        Me.LayoutControl1.Controls.Add(Me.txtTotalGapAmount)
        Me.LayoutControl1.Controls.Add(Me.btnClaimCancel)
        Me.LayoutControl1.Controls.Add(Me.MemoEditClaimDetails)
        Me.LayoutControl1.Controls.Add(Me.txtInvoiceID)
        Me.LayoutControl1.Controls.Add(Me.txtInvoiceDate)
        Me.LayoutControl1.Controls.Add(Me.txtHealthFund)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(621, 305, 984, 690)
        Me.LayoutControl1.Root = Me.MedicareBase
        Me.LayoutControl1.Size = New System.Drawing.Size(867, 517)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grdClaimItems
        '
        Me.grdClaimItems.Location = New System.Drawing.Point(24, 143)
        Me.grdClaimItems.MainView = Me.gvItems
        Me.grdClaimItems.Name = "grdClaimItems"
        Me.grdClaimItems.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddAppointmentDate, Me.ddCurrencyTextEdit, Me.ddItemServiceType})
        Me.grdClaimItems.ShowOnlyPredefinedDetails = True
        Me.grdClaimItems.Size = New System.Drawing.Size(819, 200)
        Me.grdClaimItems.TabIndex = 89
        Me.grdClaimItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvItems})
        '
        'gvItems
        '
        Me.gvItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colItemOrder, Me.colInvoiceItemGUID, Me.colInvoiceItemAppointmentID, Me.colInvoiceItemAppointmentDate, Me.colItemCode, Me.colItemDes, Me.colBodyPart, Me.colItemGUID, Me.colServiceType, Me.colClaimAmount, Me.colRebateAmount, Me.colItemStatus})
        Me.gvItems.GridControl = Me.grdClaimItems
        Me.gvItems.Name = "gvItems"
        Me.gvItems.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colItemOrder, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colItemOrder
        '
        Me.colItemOrder.Caption = "#"
        Me.colItemOrder.FieldName = "ItemOrder"
        Me.colItemOrder.Name = "colItemOrder"
        Me.colItemOrder.OptionsColumn.AllowEdit = False
        Me.colItemOrder.Visible = True
        Me.colItemOrder.VisibleIndex = 0
        Me.colItemOrder.Width = 25
        '
        'colInvoiceItemGUID
        '
        Me.colInvoiceItemGUID.Caption = "GridColumn1"
        Me.colInvoiceItemGUID.Name = "colInvoiceItemGUID"
        Me.colInvoiceItemGUID.OptionsColumn.AllowEdit = False
        '
        'colInvoiceItemAppointmentID
        '
        Me.colInvoiceItemAppointmentID.Caption = "InvoiceItemAppointmentID"
        Me.colInvoiceItemAppointmentID.FieldName = "InvoiceItemAppointmentID"
        Me.colInvoiceItemAppointmentID.Name = "colInvoiceItemAppointmentID"
        Me.colInvoiceItemAppointmentID.OptionsColumn.AllowEdit = False
        '
        'colInvoiceItemAppointmentDate
        '
        Me.colInvoiceItemAppointmentDate.Caption = "Appt Date"
        Me.colInvoiceItemAppointmentDate.ColumnEdit = Me.ddAppointmentDate
        Me.colInvoiceItemAppointmentDate.DisplayFormat.FormatString = "d"
        Me.colInvoiceItemAppointmentDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colInvoiceItemAppointmentDate.FieldName = "Appointment.AppointmentGUID"
        Me.colInvoiceItemAppointmentDate.Name = "colInvoiceItemAppointmentDate"
        Me.colInvoiceItemAppointmentDate.OptionsColumn.AllowEdit = False
        Me.colInvoiceItemAppointmentDate.Visible = True
        Me.colInvoiceItemAppointmentDate.VisibleIndex = 1
        Me.colInvoiceItemAppointmentDate.Width = 68
        '
        'ddAppointmentDate
        '
        Me.ddAppointmentDate.AutoHeight = False
        Me.ddAppointmentDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddAppointmentDate.DisplayFormat.FormatString = "d"
        Me.ddAppointmentDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddAppointmentDate.DisplayMember = "AppointmentStartTime"
        Me.ddAppointmentDate.Name = "ddAppointmentDate"
        Me.ddAppointmentDate.NullText = ""
        Me.ddAppointmentDate.ValueMember = "AppointmentGUID"
        '
        'colItemCode
        '
        Me.colItemCode.Caption = "Item Code"
        Me.colItemCode.FieldName = "InvoiceItemCode"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.OptionsColumn.AllowEdit = False
        Me.colItemCode.Visible = True
        Me.colItemCode.VisibleIndex = 2
        Me.colItemCode.Width = 58
        '
        'colItemDes
        '
        Me.colItemDes.Caption = "Item Description"
        Me.colItemDes.FieldName = "InvoiceItemDescription"
        Me.colItemDes.Name = "colItemDes"
        Me.colItemDes.OptionsColumn.AllowEdit = False
        Me.colItemDes.Visible = True
        Me.colItemDes.VisibleIndex = 3
        Me.colItemDes.Width = 276
        '
        'colBodyPart
        '
        Me.colBodyPart.Caption = "Body Part/Tooth No."
        Me.colBodyPart.FieldName = "InvoiceItemBodyPart"
        Me.colBodyPart.Name = "colBodyPart"
        Me.colBodyPart.Visible = True
        Me.colBodyPart.VisibleIndex = 4
        Me.colBodyPart.Width = 101
        '
        'colItemGUID
        '
        Me.colItemGUID.Caption = "ItemGUID"
        Me.colItemGUID.FieldName = "ItemGUID"
        Me.colItemGUID.Name = "colItemGUID"
        '
        'colServiceType
        '
        Me.colServiceType.Caption = "Service Type"
        Me.colServiceType.ColumnEdit = Me.ddItemServiceType
        Me.colServiceType.FieldName = "ItemGUID"
        Me.colServiceType.Name = "colServiceType"
        Me.colServiceType.Visible = True
        Me.colServiceType.VisibleIndex = 5
        Me.colServiceType.Width = 70
        '
        'ddItemServiceType
        '
        Me.ddItemServiceType.AutoHeight = False
        Me.ddItemServiceType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddItemServiceType.DisplayMember = "ServiceType"
        Me.ddItemServiceType.Name = "ddItemServiceType"
        Me.ddItemServiceType.ValueMember = "ItemGUID"
        '
        'colClaimAmount
        '
        Me.colClaimAmount.Caption = "Claim Amount"
        Me.colClaimAmount.ColumnEdit = Me.ddCurrencyTextEdit
        Me.colClaimAmount.DisplayFormat.FormatString = "c"
        Me.colClaimAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colClaimAmount.FieldName = "ItemTotal"
        Me.colClaimAmount.Name = "colClaimAmount"
        Me.colClaimAmount.OptionsColumn.AllowEdit = False
        Me.colClaimAmount.Visible = True
        Me.colClaimAmount.VisibleIndex = 6
        Me.colClaimAmount.Width = 69
        '
        'ddCurrencyTextEdit
        '
        Me.ddCurrencyTextEdit.AutoHeight = False
        Me.ddCurrencyTextEdit.DisplayFormat.FormatString = "c"
        Me.ddCurrencyTextEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ddCurrencyTextEdit.Mask.EditMask = "c"
        Me.ddCurrencyTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ddCurrencyTextEdit.Name = "ddCurrencyTextEdit"
        '
        'colRebateAmount
        '
        Me.colRebateAmount.Caption = "Rebate Amount"
        Me.colRebateAmount.FieldName = "InvoiceItemRebateAmount"
        Me.colRebateAmount.Name = "colRebateAmount"
        Me.colRebateAmount.OptionsColumn.AllowEdit = False
        Me.colRebateAmount.Visible = True
        Me.colRebateAmount.VisibleIndex = 7
        Me.colRebateAmount.Width = 69
        '
        'colItemStatus
        '
        Me.colItemStatus.Caption = "Item Status"
        Me.colItemStatus.FieldName = "InvoiceItemResponseCode"
        Me.colItemStatus.Name = "colItemStatus"
        Me.colItemStatus.OptionsColumn.AllowEdit = False
        Me.colItemStatus.Visible = True
        Me.colItemStatus.VisibleIndex = 8
        Me.colItemStatus.Width = 65
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(725, 483)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(130, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnLodgeClaim
        '
        Me.btnLodgeClaim.Location = New System.Drawing.Point(411, 483)
        Me.btnLodgeClaim.Name = "btnLodgeClaim"
        Me.btnLodgeClaim.Size = New System.Drawing.Size(167, 22)
        Me.btnLodgeClaim.StyleController = Me.LayoutControl1
        Me.btnLodgeClaim.TabIndex = 1
        Me.btnLodgeClaim.Text = "Lodge Claim"
        '
        'txtProviderName
        '
        Me.txtProviderName.Location = New System.Drawing.Point(144, 61)
        Me.txtProviderName.Name = "txtProviderName"
        Me.txtProviderName.Properties.ReadOnly = True
        Me.txtProviderName.Size = New System.Drawing.Size(280, 20)
        Me.txtProviderName.StyleController = Me.LayoutControl1
        Me.txtProviderName.TabIndex = 87
        '
        'txtProviderNo
        '
        Me.txtProviderNo.Location = New System.Drawing.Point(642, 61)
        Me.txtProviderNo.Name = "txtProviderNo"
        Me.txtProviderNo.Properties.ReadOnly = True
        Me.txtProviderNo.Size = New System.Drawing.Size(201, 20)
        Me.txtProviderNo.StyleController = Me.LayoutControl1
        Me.txtProviderNo.TabIndex = 88
        '
        'txtClaimItemCount
        '
        Me.txtClaimItemCount.Location = New System.Drawing.Point(572, 357)
        Me.txtClaimItemCount.Name = "txtClaimItemCount"
        Me.txtClaimItemCount.Properties.ReadOnly = True
        Me.txtClaimItemCount.Size = New System.Drawing.Size(50, 20)
        Me.txtClaimItemCount.StyleController = Me.LayoutControl1
        Me.txtClaimItemCount.TabIndex = 90
        '
        'txtTotalClaimAmount
        '
        Me.txtTotalClaimAmount.Location = New System.Drawing.Point(760, 357)
        Me.txtTotalClaimAmount.Name = "txtTotalClaimAmount"
        Me.txtTotalClaimAmount.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalClaimAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTotalClaimAmount.Properties.DisplayFormat.FormatString = "c2"
        Me.txtTotalClaimAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalClaimAmount.Properties.EditFormat.FormatString = "c2"
        Me.txtTotalClaimAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalClaimAmount.Properties.Mask.EditMask = "c"
        Me.txtTotalClaimAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalClaimAmount.Properties.ReadOnly = True
        Me.txtTotalClaimAmount.Size = New System.Drawing.Size(83, 20)
        Me.txtTotalClaimAmount.StyleController = Me.LayoutControl1
        Me.txtTotalClaimAmount.TabIndex = 91
        '
        'txtServiceType
        '
        Me.txtServiceType.Location = New System.Drawing.Point(144, 109)
        Me.txtServiceType.Name = "txtServiceType"
        Me.txtServiceType.Properties.ReadOnly = True
        Me.txtServiceType.Size = New System.Drawing.Size(280, 20)
        Me.txtServiceType.StyleController = Me.LayoutControl1
        Me.txtServiceType.TabIndex = 92
        '
        'txtHFFamilyNo
        '
        Me.txtHFFamilyNo.Location = New System.Drawing.Point(642, 85)
        Me.txtHFFamilyNo.Name = "txtHFFamilyNo"
        Me.txtHFFamilyNo.Properties.MaxLength = 2
        Me.txtHFFamilyNo.Size = New System.Drawing.Size(201, 20)
        Me.txtHFFamilyNo.StyleController = Me.LayoutControl1
        Me.txtHFFamilyNo.TabIndex = 93
        '
        'txtTotalRebateAmount
        '
        Me.txtTotalRebateAmount.Location = New System.Drawing.Point(760, 381)
        Me.txtTotalRebateAmount.Name = "txtTotalRebateAmount"
        Me.txtTotalRebateAmount.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalRebateAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTotalRebateAmount.Properties.DisplayFormat.FormatString = "c2"
        Me.txtTotalRebateAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalRebateAmount.Properties.EditFormat.FormatString = "c2"
        Me.txtTotalRebateAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalRebateAmount.Properties.Mask.EditMask = "c"
        Me.txtTotalRebateAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalRebateAmount.Properties.ReadOnly = True
        Me.txtTotalRebateAmount.Size = New System.Drawing.Size(83, 20)
        Me.txtTotalRebateAmount.StyleController = Me.LayoutControl1
        Me.txtTotalRebateAmount.TabIndex = 95
        '
        'txtTotalGapAmount
        '
        Me.txtTotalGapAmount.Location = New System.Drawing.Point(760, 405)
        Me.txtTotalGapAmount.Name = "txtTotalGapAmount"
        Me.txtTotalGapAmount.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalGapAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTotalGapAmount.Properties.DisplayFormat.FormatString = "c2"
        Me.txtTotalGapAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalGapAmount.Properties.EditFormat.FormatString = "c2"
        Me.txtTotalGapAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalGapAmount.Properties.Mask.EditMask = "c"
        Me.txtTotalGapAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalGapAmount.Properties.ReadOnly = True
        Me.txtTotalGapAmount.Size = New System.Drawing.Size(83, 20)
        Me.txtTotalGapAmount.StyleController = Me.LayoutControl1
        Me.txtTotalGapAmount.TabIndex = 94
        '
        'btnClaimCancel
        '
        Me.btnClaimCancel.Location = New System.Drawing.Point(582, 483)
        Me.btnClaimCancel.Name = "btnClaimCancel"
        Me.btnClaimCancel.Size = New System.Drawing.Size(139, 22)
        Me.btnClaimCancel.StyleController = Me.LayoutControl1
        Me.btnClaimCancel.TabIndex = 96
        Me.btnClaimCancel.Text = "Cancel Claim"
        '
        'MemoEditClaimDetails
        '
        Me.MemoEditClaimDetails.Location = New System.Drawing.Point(24, 357)
        Me.MemoEditClaimDetails.Name = "MemoEditClaimDetails"
        Me.MemoEditClaimDetails.Size = New System.Drawing.Size(424, 98)
        Me.MemoEditClaimDetails.StyleController = Me.LayoutControl1
        Me.MemoEditClaimDetails.TabIndex = 97
        '
        'txtInvoiceID
        '
        Me.txtInvoiceID.Location = New System.Drawing.Point(144, 37)
        Me.txtInvoiceID.Name = "txtInvoiceID"
        Me.txtInvoiceID.Properties.ReadOnly = True
        Me.txtInvoiceID.Size = New System.Drawing.Size(280, 20)
        Me.txtInvoiceID.StyleController = Me.LayoutControl1
        Me.txtInvoiceID.TabIndex = 98
        '
        'txtInvoiceDate
        '
        Me.txtInvoiceDate.Location = New System.Drawing.Point(642, 37)
        Me.txtInvoiceDate.Name = "txtInvoiceDate"
        Me.txtInvoiceDate.Properties.ReadOnly = True
        Me.txtInvoiceDate.Size = New System.Drawing.Size(201, 20)
        Me.txtInvoiceDate.StyleController = Me.LayoutControl1
        Me.txtInvoiceDate.TabIndex = 99
        '
        'txtHealthFund
        '
        Me.txtHealthFund.Location = New System.Drawing.Point(144, 85)
        Me.txtHealthFund.Name = "txtHealthFund"
        Me.txtHealthFund.Size = New System.Drawing.Size(280, 20)
        Me.txtHealthFund.StyleController = Me.LayoutControl1
        Me.txtHealthFund.TabIndex = 100
        '
        'MedicareBase
        '
        Me.MedicareBase.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.MedicareBase.GroupBordersVisible = False
        Me.MedicareBase.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.EmptySpaceItem7, Me.btnCancelLayoutControlItem})
        Me.MedicareBase.Location = New System.Drawing.Point(0, 0)
        Me.MedicareBase.Name = "Root"
        Me.MedicareBase.Size = New System.Drawing.Size(867, 517)
        Me.MedicareBase.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseTextOptions = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TabbedControlGroup1.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.lcgPatient
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(847, 471)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgPatient})
        Me.TabbedControlGroup1.Text = "MedicareOnline"
        '
        'lcgPatient
        '
        Me.lcgPatient.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem27, Me.EmptySpaceItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem13, Me.EmptySpaceItem2, Me.LayoutControlItem1, Me.LayoutControlItem6, Me.EmptySpaceItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem3, Me.EmptySpaceItem8, Me.lciInvoiceId, Me.lciInvoiceDate, Me.LayoutControlItem10})
        Me.lcgPatient.Location = New System.Drawing.Point(0, 0)
        Me.lcgPatient.Name = "lcgPatient"
        Me.lcgPatient.Size = New System.Drawing.Size(823, 434)
        Me.lcgPatient.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtProviderName
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem23.Text = "Provider Name"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.txtProviderNo
        Me.LayoutControlItem25.Location = New System.Drawing.Point(498, 24)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(325, 24)
        Me.LayoutControlItem25.Text = "Provider Number"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.grdClaimItems
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(823, 204)
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 310)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(823, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LayoutControlItem2.Control = Me.txtTotalClaimAmount
        Me.LayoutControlItem2.Location = New System.Drawing.Point(616, 320)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem2.Text = "Total Claim Amount: "
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtServiceType
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem3.Text = "Service Type"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txtHFFamilyNo
        Me.LayoutControlItem4.Location = New System.Drawing.Point(498, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(325, 48)
        Me.LayoutControlItem4.Text = "HF Family Number"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(117, 13)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(0, 96)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(823, 10)
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(404, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(94, 96)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtClaimItemCount
        Me.LayoutControlItem1.Location = New System.Drawing.Point(428, 320)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(174, 72)
        Me.LayoutControlItem1.Text = "Count of Claim Items: "
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LayoutControlItem6.Control = Me.txtTotalRebateAmount
        Me.LayoutControlItem6.Location = New System.Drawing.Point(616, 344)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem6.Text = "Total Rebate Amount: "
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(117, 13)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(602, 320)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(14, 72)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtTotalGapAmount
        Me.LayoutControlItem7.CustomizationFormText = "Total Loyalty Amount: "
        Me.LayoutControlItem7.Location = New System.Drawing.Point(616, 368)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem7.Text = "Total Gap Amount: "
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.MemoEditClaimDetails
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 320)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(428, 102)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(428, 392)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(395, 30)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 422)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(823, 12)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'lciInvoiceId
        '
        Me.lciInvoiceId.Control = Me.txtInvoiceID
        Me.lciInvoiceId.Location = New System.Drawing.Point(0, 0)
        Me.lciInvoiceId.Name = "lciInvoiceId"
        Me.lciInvoiceId.Size = New System.Drawing.Size(404, 24)
        Me.lciInvoiceId.Text = "Invoice ID"
        Me.lciInvoiceId.TextSize = New System.Drawing.Size(117, 13)
        '
        'lciInvoiceDate
        '
        Me.lciInvoiceDate.Control = Me.txtInvoiceDate
        Me.lciInvoiceDate.Location = New System.Drawing.Point(498, 0)
        Me.lciInvoiceDate.Name = "lciInvoiceDate"
        Me.lciInvoiceDate.Size = New System.Drawing.Size(325, 24)
        Me.lciInvoiceDate.Text = "Invoice Date"
        Me.lciInvoiceDate.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtHealthFund
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem10.Text = "Health Fund"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(117, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.btnLodgeClaim
        Me.LayoutControlItem21.Location = New System.Drawing.Point(399, 471)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(171, 26)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.btnCancel
        Me.LayoutControlItem22.Location = New System.Drawing.Point(713, 471)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 471)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(399, 26)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'btnCancelLayoutControlItem
        '
        Me.btnCancelLayoutControlItem.Control = Me.btnClaimCancel
        Me.btnCancelLayoutControlItem.Location = New System.Drawing.Point(570, 471)
        Me.btnCancelLayoutControlItem.Name = "btnCancelLayoutControlItem"
        Me.btnCancelLayoutControlItem.Size = New System.Drawing.Size(143, 26)
        Me.btnCancelLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnCancelLayoutControlItem.TextVisible = False
        '
        'ItemsBindingSource
        '
        Me.ItemsBindingSource.DataSource = Me.BindingSource1
        '
        'LayoutViewField26
        '
        Me.LayoutViewField26.EditorPreferredWidth = 83
        Me.LayoutViewField26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutViewField26.Name = "LayoutViewField26"
        Me.LayoutViewField26.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField26.Size = New System.Drawing.Size(233, 26)
        Me.LayoutViewField26.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField27
        '
        Me.LayoutViewField27.EditorPreferredWidth = 418
        Me.LayoutViewField27.Location = New System.Drawing.Point(0, 26)
        Me.LayoutViewField27.Name = "LayoutViewField27"
        Me.LayoutViewField27.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField27.Size = New System.Drawing.Size(568, 26)
        Me.LayoutViewField27.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField28
        '
        Me.LayoutViewField28.EditorPreferredWidth = 159
        Me.LayoutViewField28.Location = New System.Drawing.Point(0, 52)
        Me.LayoutViewField28.Name = "LayoutViewField28"
        Me.LayoutViewField28.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField28.Size = New System.Drawing.Size(309, 26)
        Me.LayoutViewField28.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField29
        '
        Me.LayoutViewField29.EditorPreferredWidth = 40
        Me.LayoutViewField29.Location = New System.Drawing.Point(0, 104)
        Me.LayoutViewField29.Name = "LayoutViewField29"
        Me.LayoutViewField29.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField29.Size = New System.Drawing.Size(151, 25)
        Me.LayoutViewField29.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutViewField29.TextSize = New System.Drawing.Size(100, 13)
        Me.LayoutViewField29.TextToControlDistance = 5
        '
        'LayoutViewField30
        '
        Me.LayoutViewField30.EditorPreferredWidth = 134
        Me.LayoutViewField30.Location = New System.Drawing.Point(233, 0)
        Me.LayoutViewField30.Name = "LayoutViewField30"
        Me.LayoutViewField30.OptionsToolTip.ToolTip = "The date the service was rendered to the patient or the patient was assessed."
        Me.LayoutViewField30.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.LayoutViewField30.OptionsToolTip.ToolTipTitle = "Item Date"
        Me.LayoutViewField30.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField30.Size = New System.Drawing.Size(172, 26)
        Me.LayoutViewField30.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutViewField30.TextSize = New System.Drawing.Size(27, 13)
        Me.LayoutViewField30.TextToControlDistance = 5
        '
        'LayoutViewField31
        '
        Me.LayoutViewField31.EditorPreferredWidth = 126
        Me.LayoutViewField31.Location = New System.Drawing.Point(405, 0)
        Me.LayoutViewField31.Name = "LayoutViewField31"
        Me.LayoutViewField31.OptionsToolTip.ToolTip = "The time the service(s) was rendered."
        Me.LayoutViewField31.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.LayoutViewField31.OptionsToolTip.ToolTipTitle = "Item Time"
        Me.LayoutViewField31.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField31.Size = New System.Drawing.Size(163, 26)
        Me.LayoutViewField31.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutViewField31.TextSize = New System.Drawing.Size(26, 13)
        Me.LayoutViewField31.TextToControlDistance = 5
        '
        'LayoutViewField32
        '
        Me.LayoutViewField32.EditorPreferredWidth = 109
        Me.LayoutViewField32.Location = New System.Drawing.Point(309, 52)
        Me.LayoutViewField32.Name = "LayoutViewField32"
        Me.LayoutViewField32.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField32.Size = New System.Drawing.Size(259, 26)
        Me.LayoutViewField32.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField33
        '
        Me.LayoutViewField33.EditorPreferredWidth = 105
        Me.LayoutViewField33.Location = New System.Drawing.Point(315, 104)
        Me.LayoutViewField33.Name = "LayoutViewField33"
        Me.LayoutViewField33.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField33.Size = New System.Drawing.Size(253, 25)
        Me.LayoutViewField33.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutViewField33.TextSize = New System.Drawing.Size(137, 13)
        Me.LayoutViewField33.TextToControlDistance = 5
        '
        'LayoutViewField34
        '
        Me.LayoutViewField34.EditorPreferredWidth = 22
        Me.LayoutViewField34.Location = New System.Drawing.Point(151, 104)
        Me.LayoutViewField34.Name = "LayoutViewField34"
        Me.LayoutViewField34.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField34.Size = New System.Drawing.Size(164, 25)
        Me.LayoutViewField34.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutViewField34.TextSize = New System.Drawing.Size(131, 13)
        Me.LayoutViewField34.TextToControlDistance = 5
        '
        'LayoutViewField35
        '
        Me.LayoutViewField35.EditorPreferredWidth = 134
        Me.LayoutViewField35.Location = New System.Drawing.Point(0, 129)
        Me.LayoutViewField35.Name = "LayoutViewField35"
        Me.LayoutViewField35.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField35.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField35.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField36
        '
        Me.LayoutViewField36.EditorPreferredWidth = 134
        Me.LayoutViewField36.Location = New System.Drawing.Point(0, 181)
        Me.LayoutViewField36.Name = "LayoutViewField36"
        Me.LayoutViewField36.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField36.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField36.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField37
        '
        Me.LayoutViewField37.EditorPreferredWidth = 134
        Me.LayoutViewField37.Location = New System.Drawing.Point(0, 207)
        Me.LayoutViewField37.Name = "LayoutViewField37"
        Me.LayoutViewField37.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField37.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField37.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField38
        '
        Me.LayoutViewField38.EditorPreferredWidth = 159
        Me.LayoutViewField38.Location = New System.Drawing.Point(0, 78)
        Me.LayoutViewField38.Name = "LayoutViewField38"
        Me.LayoutViewField38.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField38.Size = New System.Drawing.Size(309, 26)
        Me.LayoutViewField38.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField39
        '
        Me.LayoutViewField39.EditorPreferredWidth = 109
        Me.LayoutViewField39.Location = New System.Drawing.Point(309, 78)
        Me.LayoutViewField39.Name = "LayoutViewField39"
        Me.LayoutViewField39.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField39.Size = New System.Drawing.Size(259, 26)
        Me.LayoutViewField39.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField40
        '
        Me.LayoutViewField40.EditorPreferredWidth = 134
        Me.LayoutViewField40.Location = New System.Drawing.Point(284, 129)
        Me.LayoutViewField40.Name = "LayoutViewField40"
        Me.LayoutViewField40.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField40.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField40.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField41
        '
        Me.LayoutViewField41.EditorPreferredWidth = 134
        Me.LayoutViewField41.Location = New System.Drawing.Point(0, 155)
        Me.LayoutViewField41.Name = "LayoutViewField41"
        Me.LayoutViewField41.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField41.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField41.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField42
        '
        Me.LayoutViewField42.EditorPreferredWidth = 134
        Me.LayoutViewField42.Location = New System.Drawing.Point(284, 155)
        Me.LayoutViewField42.Name = "LayoutViewField42"
        Me.LayoutViewField42.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField42.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField42.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField43
        '
        Me.LayoutViewField43.EditorPreferredWidth = 134
        Me.LayoutViewField43.Location = New System.Drawing.Point(284, 181)
        Me.LayoutViewField43.Name = "LayoutViewField43"
        Me.LayoutViewField43.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField43.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField43.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField44
        '
        Me.LayoutViewField44.EditorPreferredWidth = 134
        Me.LayoutViewField44.Location = New System.Drawing.Point(284, 207)
        Me.LayoutViewField44.Name = "LayoutViewField44"
        Me.LayoutViewField44.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField44.Size = New System.Drawing.Size(284, 52)
        Me.LayoutViewField44.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutViewField45
        '
        Me.LayoutViewField45.EditorPreferredWidth = 134
        Me.LayoutViewField45.Location = New System.Drawing.Point(0, 233)
        Me.LayoutViewField45.Name = "LayoutViewField45"
        Me.LayoutViewField45.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField45.Size = New System.Drawing.Size(284, 26)
        Me.LayoutViewField45.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Pathology"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutViewField46, Me.LayoutViewField47})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 259)
        Me.LayoutControlGroup1.Name = "Group1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(568, 52)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Pathology"
        '
        'LayoutViewField46
        '
        Me.LayoutViewField46.EditorPreferredWidth = 168
        Me.LayoutViewField46.Location = New System.Drawing.Point(0, 0)
        Me.LayoutViewField46.Name = "LayoutViewField46"
        Me.LayoutViewField46.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField46.Size = New System.Drawing.Size(280, 26)
        Me.LayoutViewField46.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutViewField47
        '
        Me.LayoutViewField47.EditorPreferredWidth = 168
        Me.LayoutViewField47.Location = New System.Drawing.Point(280, 0)
        Me.LayoutViewField47.Name = "LayoutViewField47"
        Me.LayoutViewField47.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField47.Size = New System.Drawing.Size(280, 26)
        Me.LayoutViewField47.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Dental"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutViewField48, Me.LayoutViewField49, Me.LayoutViewField50})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 311)
        Me.LayoutControlGroup5.Name = "Group2"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(568, 52)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Text = "Dental"
        '
        'LayoutViewField48
        '
        Me.LayoutViewField48.EditorPreferredWidth = 95
        Me.LayoutViewField48.Location = New System.Drawing.Point(0, 0)
        Me.LayoutViewField48.Name = "LayoutViewField48"
        Me.LayoutViewField48.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField48.Size = New System.Drawing.Size(192, 26)
        Me.LayoutViewField48.TextSize = New System.Drawing.Size(87, 13)
        '
        'LayoutViewField49
        '
        Me.LayoutViewField49.EditorPreferredWidth = 105
        Me.LayoutViewField49.Location = New System.Drawing.Point(192, 0)
        Me.LayoutViewField49.Name = "LayoutViewField49"
        Me.LayoutViewField49.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField49.Size = New System.Drawing.Size(202, 26)
        Me.LayoutViewField49.TextSize = New System.Drawing.Size(87, 13)
        '
        'LayoutViewField50
        '
        Me.LayoutViewField50.EditorPreferredWidth = 69
        Me.LayoutViewField50.Location = New System.Drawing.Point(394, 0)
        Me.LayoutViewField50.Name = "LayoutViewField50"
        Me.LayoutViewField50.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutViewField50.Size = New System.Drawing.Size(166, 26)
        Me.LayoutViewField50.TextSize = New System.Drawing.Size(87, 13)
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.AllowHotTrack = False
        Me.EmptySpaceItem15.CustomizationFormText = "Item1"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(0, 363)
        Me.EmptySpaceItem15.Name = "Item1"
        Me.EmptySpaceItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(568, 10)
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(259, 229)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(564, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(279, 382)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(544, 13)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'TyroClaimDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 517)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TyroClaimDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grdClaimItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddAppointmentDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddItemServiceType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddCurrencyTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProviderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProviderNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClaimItemCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalClaimAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtServiceType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHFFamilyNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalRebateAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalGapAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditClaimDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvoiceID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvoiceDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHealthFund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicareBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgPatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciInvoiceId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciInvoiceDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCancelLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewField50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MedicareBase As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents lcgPatient As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLodgeClaim As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents ItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DxValidationProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents txtProviderName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtProviderNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grdClaimItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutViewField26 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField27 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField28 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField29 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField30 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField31 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField32 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField33 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField34 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField35 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField36 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField37 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField38 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField39 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField40 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField41 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField42 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField43 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField44 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField45 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutViewField46 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField47 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutViewField48 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField49 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField50 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents EmptySpaceItem15 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gvItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemDes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBodyPart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClaimAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRebateAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtClaimItemCount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTotalClaimAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtServiceType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHFFamilyNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colItemOrder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInvoiceItemGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ddAppointmentDate As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colInvoiceItemAppointmentDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddCurrencyTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colInvoiceItemAppointmentID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtTotalRebateAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtTotalGapAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnClaimCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancelLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoEditClaimDetails As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtInvoiceID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtInvoiceDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lciInvoiceId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciInvoiceDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colServiceType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddItemServiceType As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents txtHealthFund As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
