<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReport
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
        If CRI_Bool(120) Then Exit Sub
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReport))
        Me.txtJobNum = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnClearScreen = New System.Windows.Forms.Button()
        Me.colShippedSuccess = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTimestamp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastSeen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWidth = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colComponent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssembly = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvReportList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcReportList = New DevExpress.XtraGrid.GridControl()
        Me.DsTagDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnTagDetail = New System.Windows.Forms.Button()
        Me.lblJobNum = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.gvReportList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcReportList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTagDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtJobNum
        '
        Me.txtJobNum.Font = New System.Drawing.Font(CRI_String(1296), 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobNum.Location = New System.Drawing.Point(151, 35)
        Me.txtJobNum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtJobNum.MaxLength = 20
        Me.txtJobNum.Name = CRI_String(16530)
        Me.txtJobNum.Size = New System.Drawing.Size(329, 40)
        Me.txtJobNum.TabIndex = 174
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font(CRI_String(1296), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(528, 12)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSearch.Name = CRI_String(16552)
        Me.btnSearch.Size = New System.Drawing.Size(212, 38)
        Me.btnSearch.TabIndex = 177
        Me.btnSearch.Text = CRI_String(16574)
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnClearScreen
        '
        Me.btnClearScreen.Font = New System.Drawing.Font(CRI_String(1296), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearScreen.Location = New System.Drawing.Point(774, 54)
        Me.btnClearScreen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnClearScreen.Name = CRI_String(16592)
        Me.btnClearScreen.Size = New System.Drawing.Size(212, 38)
        Me.btnClearScreen.TabIndex = 178
        Me.btnClearScreen.Text = CRI_String(7288)
        Me.btnClearScreen.UseVisualStyleBackColor = True
        '
        'colShippedSuccess
        '
        Me.colShippedSuccess.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colShippedSuccess.AppearanceCell.Options.UseFont = True
        Me.colShippedSuccess.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colShippedSuccess.AppearanceHeader.Options.UseFont = True
        Me.colShippedSuccess.Caption = CRI_String(16624)
        Me.colShippedSuccess.FieldName = CRI_String(16642)
        Me.colShippedSuccess.MinWidth = 27
        Me.colShippedSuccess.Name = CRI_String(16674)
        Me.colShippedSuccess.Visible = True
        Me.colShippedSuccess.VisibleIndex = 7
        Me.colShippedSuccess.Width = 167
        '
        'colTimestamp
        '
        Me.colTimestamp.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTimestamp.AppearanceCell.Options.UseFont = True
        Me.colTimestamp.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTimestamp.AppearanceHeader.Options.UseFont = True
        Me.colTimestamp.Caption = CRI_String(16712)
        Me.colTimestamp.DisplayFormat.FormatString = CRI_String(16734)
        Me.colTimestamp.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTimestamp.FieldName = CRI_String(16712)
        Me.colTimestamp.MinWidth = 27
        Me.colTimestamp.Name = CRI_String(16770)
        Me.colTimestamp.Visible = True
        Me.colTimestamp.VisibleIndex = 6
        Me.colTimestamp.Width = 183
        '
        'colLastSeen
        '
        Me.colLastSeen.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colLastSeen.AppearanceCell.Options.UseFont = True
        Me.colLastSeen.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colLastSeen.AppearanceHeader.Options.UseFont = True
        Me.colLastSeen.Caption = CRI_String(16798)
        Me.colLastSeen.FieldName = CRI_String(16820)
        Me.colLastSeen.MinWidth = 27
        Me.colLastSeen.Name = CRI_String(16840)
        Me.colLastSeen.Visible = True
        Me.colLastSeen.VisibleIndex = 5
        Me.colLastSeen.Width = 173
        '
        'colWidth
        '
        Me.colWidth.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colWidth.AppearanceCell.Options.UseFont = True
        Me.colWidth.AppearanceCell.Options.UseTextOptions = True
        Me.colWidth.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colWidth.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colWidth.AppearanceHeader.Options.UseFont = True
        Me.colWidth.Caption = CRI_String(6724)
        Me.colWidth.FieldName = CRI_String(6724)
        Me.colWidth.MinWidth = 27
        Me.colWidth.Name = CRI_String(6738)
        Me.colWidth.Visible = True
        Me.colWidth.VisibleIndex = 4
        Me.colWidth.Width = 102
        '
        'colHeight
        '
        Me.colHeight.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colHeight.AppearanceCell.Options.UseFont = True
        Me.colHeight.AppearanceCell.Options.UseTextOptions = True
        Me.colHeight.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colHeight.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colHeight.AppearanceHeader.Options.UseFont = True
        Me.colHeight.Caption = CRI_String(6686)
        Me.colHeight.FieldName = CRI_String(6686)
        Me.colHeight.MinWidth = 27
        Me.colHeight.Name = CRI_String(6702)
        Me.colHeight.Visible = True
        Me.colHeight.VisibleIndex = 3
        Me.colHeight.Width = 102
        '
        'colType
        '
        Me.colType.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colType.AppearanceCell.Options.UseFont = True
        Me.colType.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colType.AppearanceHeader.Options.UseFont = True
        Me.colType.Caption = CRI_String(6656)
        Me.colType.FieldName = CRI_String(6656)
        Me.colType.MinWidth = 27
        Me.colType.Name = CRI_String(6668)
        Me.colType.Visible = True
        Me.colType.VisibleIndex = 2
        Me.colType.Width = 117
        '
        'colComponent
        '
        Me.colComponent.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colComponent.AppearanceCell.Options.UseFont = True
        Me.colComponent.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colComponent.AppearanceHeader.Options.UseFont = True
        Me.colComponent.Caption = CRI_String(6606)
        Me.colComponent.FieldName = CRI_String(6606)
        Me.colComponent.MinWidth = 25
        Me.colComponent.Name = CRI_String(6628)
        Me.colComponent.Visible = True
        Me.colComponent.VisibleIndex = 1
        Me.colComponent.Width = 121
        '
        'colAssembly
        '
        Me.colAssembly.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAssembly.AppearanceCell.Options.UseFont = True
        Me.colAssembly.AppearanceHeader.Font = New System.Drawing.Font(CRI_String(6178), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAssembly.AppearanceHeader.Options.UseFont = True
        Me.colAssembly.Caption = CRI_String(6560)
        Me.colAssembly.FieldName = CRI_String(6560)
        Me.colAssembly.MinWidth = 25
        Me.colAssembly.Name = CRI_String(6580)
        Me.colAssembly.Visible = True
        Me.colAssembly.VisibleIndex = 0
        Me.colAssembly.Width = 101
        '
        'col_Id
        '
        Me.col_Id.AppearanceCell.Font = New System.Drawing.Font(CRI_String(6178), 12.0!)
        Me.col_Id.AppearanceCell.Options.UseFont = True
        Me.col_Id.FieldName = CRI_String(6482)
        Me.col_Id.MinWidth = 27
        Me.col_Id.Name = CRI_String(6492)
        Me.col_Id.Width = 100
        '
        'gvReportList
        '
        Me.gvReportList.Appearance.HeaderPanel.Font = New System.Drawing.Font(CRI_String(6178), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvReportList.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvReportList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Id, Me.colAssembly, Me.colComponent, Me.colType, Me.colHeight, Me.colWidth, Me.colLastSeen, Me.colTimestamp, Me.colShippedSuccess})
        Me.gvReportList.DetailHeight = 431
        Me.gvReportList.GridControl = Me.gcReportList
        Me.gvReportList.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvReportList.Name = CRI_String(16866)
        Me.gvReportList.OptionsBehavior.Editable = False
        Me.gvReportList.OptionsEditForm.PopupEditFormWidth = 1067
        Me.gvReportList.OptionsFind.AlwaysVisible = True
        Me.gvReportList.OptionsFind.FindPanelLocation = DevExpress.XtraGrid.Views.Grid.GridFindPanelLocation.GroupPanel
        Me.gvReportList.OptionsMenu.EnableFooterMenu = False
        Me.gvReportList.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvReportList.OptionsView.ColumnAutoWidth = False
        Me.gvReportList.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvReportList.OptionsView.ShowGroupPanel = False
        Me.gvReportList.RowHeight = 31
        '
        'gcReportList
        '
        Me.gcReportList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcReportList.DataMember = CRI_String(1188)
        Me.gcReportList.DataSource = Me.DsTagDataBindingSource
        Me.gcReportList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.gcReportList.Font = New System.Drawing.Font(CRI_String(1296), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcReportList.Location = New System.Drawing.Point(13, 103)
        Me.gcReportList.MainView = Me.gvReportList
        Me.gcReportList.Margin = New System.Windows.Forms.Padding(4)
        Me.gcReportList.Name = CRI_String(16894)
        Me.gcReportList.Size = New System.Drawing.Size(972, 678)
        Me.gcReportList.TabIndex = 175
        Me.gcReportList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvReportList})
        '
        'DsTagDataBindingSource
        '
        '
        'btnTagDetail
        '
        Me.btnTagDetail.Font = New System.Drawing.Font(CRI_String(1296), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTagDetail.Location = New System.Drawing.Point(528, 54)
        Me.btnTagDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTagDetail.Name = CRI_String(16922)
        Me.btnTagDetail.Size = New System.Drawing.Size(212, 38)
        Me.btnTagDetail.TabIndex = 179
        Me.btnTagDetail.Text = CRI_String(16950)
        Me.btnTagDetail.UseVisualStyleBackColor = True
        '
        'lblJobNum
        '
        Me.lblJobNum.AutoSize = True
        Me.lblJobNum.Font = New System.Drawing.Font(CRI_String(1296), 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobNum.Location = New System.Drawing.Point(51, 38)
        Me.lblJobNum.Name = CRI_String(16976)
        Me.lblJobNum.Size = New System.Drawing.Size(94, 33)
        Me.lblJobNum.TabIndex = 173
        Me.lblJobNum.Text = CRI_String(16998)
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font(CRI_String(1296), 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(774, 11)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnClose.Name = CRI_String(17014)
        Me.btnClose.Size = New System.Drawing.Size(212, 38)
        Me.btnClose.TabIndex = 176
        Me.btnClose.Text = CRI_String(17034)
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'FrmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 794)
        Me.Controls.Add(Me.txtJobNum)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnClearScreen)
        Me.Controls.Add(Me.gcReportList)
        Me.Controls.Add(Me.btnTagDetail)
        Me.Controls.Add(Me.lblJobNum)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject(CRI_String(1536)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = CRI_String(17074)
        Me.Text = CRI_String(17096)
        CType(Me.gvReportList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcReportList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTagDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtJobNum As TextBox
    Friend WithEvents btnSearch As Button
    Friend WithEvents btnClearScreen As Button
    Friend WithEvents colShippedSuccess As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTimestamp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastSeen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWidth As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colComponent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAssembly As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvReportList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcReportList As DevExpress.XtraGrid.GridControl
    Friend WithEvents DsTagDataBindingSource As BindingSource
    Friend WithEvents btnTagDetail As Button
    Friend WithEvents lblJobNum As Label
    Friend WithEvents btnClose As Button
End Class
