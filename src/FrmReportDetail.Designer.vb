<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReportDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportDetail))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblJobNum = New System.Windows.Forms.Label()
        Me.lblAssembly = New System.Windows.Forms.Label()
        Me.lblComponent = New System.Windows.Forms.Label()
        Me.gcReportDetailList = New DevExpress.XtraGrid.GridControl()
        Me.DsTagDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsTagData = New DorreLio.Visibility.dsTagData()
        Me.gvReportDetailList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colObsType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAntenna = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRSSI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTimestamp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lblType = New System.Windows.Forms.Label()
        CType(Me.gcReportDetailList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTagDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTagData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvReportDetailList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Swis721 LtEx BT", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(533, 14)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(205, 40)
        Me.btnClose.TabIndex = 162
        Me.btnClose.Text = "[ESC] Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblJobNum
        '
        Me.lblJobNum.AutoSize = True
        Me.lblJobNum.Font = New System.Drawing.Font("Swis721 LtEx BT", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobNum.Location = New System.Drawing.Point(9, 7)
        Me.lblJobNum.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJobNum.Name = "lblJobNum"
        Me.lblJobNum.Size = New System.Drawing.Size(71, 26)
        Me.lblJobNum.TabIndex = 163
        Me.lblJobNum.Tag = ":"
        Me.lblJobNum.Text = "1234567"
        '
        'lblAssembly
        '
        Me.lblAssembly.AutoSize = True
        Me.lblAssembly.Font = New System.Drawing.Font("Swis721 LtEx BT", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssembly.Location = New System.Drawing.Point(9, 40)
        Me.lblAssembly.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAssembly.Name = "lblAssembly"
        Me.lblAssembly.Size = New System.Drawing.Size(114, 26)
        Me.lblAssembly.TabIndex = 164
        Me.lblAssembly.Tag = "Assembly:"
        Me.lblAssembly.Text = "EWRA12345"
        '
        'lblComponent
        '
        Me.lblComponent.AutoSize = True
        Me.lblComponent.Font = New System.Drawing.Font("Swis721 LtEx BT", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponent.Location = New System.Drawing.Point(249, 7)
        Me.lblComponent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblComponent.Name = "lblComponent"
        Me.lblComponent.Size = New System.Drawing.Size(131, 26)
        Me.lblComponent.TabIndex = 165
        Me.lblComponent.Tag = "Serial  :"
        Me.lblComponent.Text = "1264284F9987"
        '
        'gcReportDetailList
        '
        Me.gcReportDetailList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcReportDetailList.DataMember = "TagData"
        Me.gcReportDetailList.DataSource = Me.DsTagDataBindingSource
        Me.gcReportDetailList.Font = New System.Drawing.Font("Swis721 LtEx BT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcReportDetailList.Location = New System.Drawing.Point(9, 77)
        Me.gcReportDetailList.MainView = Me.gvReportDetailList
        Me.gcReportDetailList.Name = "gcReportDetailList"
        Me.gcReportDetailList.Size = New System.Drawing.Size(729, 559)
        Me.gcReportDetailList.TabIndex = 166
        Me.gcReportDetailList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvReportDetailList})
        '
        'DsTagDataBindingSource
        '
        Me.DsTagDataBindingSource.DataSource = Me.DsTagData
        Me.DsTagDataBindingSource.Position = 0
        '
        'DsTagData
        '
        Me.DsTagData.DataSetName = "dsTagData"
        Me.DsTagData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'gvReportDetailList
        '
        Me.gvReportDetailList.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvReportDetailList.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvReportDetailList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Id, Me.colType, Me.colStation, Me.colObsType, Me.colAntenna, Me.colRSSI, Me.colTimestamp})
        Me.gvReportDetailList.GridControl = Me.gcReportDetailList
        Me.gvReportDetailList.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvReportDetailList.Name = "gvReportDetailList"
        Me.gvReportDetailList.OptionsBehavior.Editable = False
        Me.gvReportDetailList.OptionsFind.AlwaysVisible = True
        Me.gvReportDetailList.OptionsFind.FindPanelLocation = DevExpress.XtraGrid.Views.Grid.GridFindPanelLocation.Bottom
        Me.gvReportDetailList.OptionsMenu.EnableFooterMenu = False
        Me.gvReportDetailList.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvReportDetailList.OptionsView.ColumnAutoWidth = False
        Me.gvReportDetailList.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvReportDetailList.OptionsView.ShowGroupPanel = False
        Me.gvReportDetailList.RowHeight = 25
        '
        'col_Id
        '
        Me.col_Id.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.col_Id.AppearanceCell.Options.UseFont = True
        Me.col_Id.FieldName = "_Id"
        Me.col_Id.Name = "col_Id"
        '
        'colType
        '
        Me.colType.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colType.AppearanceCell.Options.UseFont = True
        Me.colType.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colType.AppearanceHeader.Options.UseFont = True
        Me.colType.Caption = "Type"
        Me.colType.FieldName = "Type"
        Me.colType.Name = "colType"
        Me.colType.Width = 99
        '
        'colStation
        '
        Me.colStation.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colStation.AppearanceCell.Options.UseFont = True
        Me.colStation.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colStation.AppearanceHeader.Options.UseFont = True
        Me.colStation.Caption = "Station Name"
        Me.colStation.FieldName = "Station"
        Me.colStation.Name = "colStation"
        Me.colStation.Visible = True
        Me.colStation.VisibleIndex = 0
        Me.colStation.Width = 264
        '
        'colObsType
        '
        Me.colObsType.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colObsType.AppearanceCell.Options.UseFont = True
        Me.colObsType.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colObsType.AppearanceHeader.Options.UseFont = True
        Me.colObsType.Caption = "Observation"
        Me.colObsType.FieldName = "ObsType"
        Me.colObsType.MinWidth = 19
        Me.colObsType.Name = "colObsType"
        Me.colObsType.Visible = True
        Me.colObsType.VisibleIndex = 1
        Me.colObsType.Width = 195
        '
        'colAntenna
        '
        Me.colAntenna.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAntenna.AppearanceCell.Options.UseFont = True
        Me.colAntenna.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAntenna.AppearanceHeader.Options.UseFont = True
        Me.colAntenna.Caption = "Antenna"
        Me.colAntenna.FieldName = "Antenna"
        Me.colAntenna.Name = "colAntenna"
        Me.colAntenna.Visible = True
        Me.colAntenna.VisibleIndex = 2
        Me.colAntenna.Width = 98
        '
        'colRSSI
        '
        Me.colRSSI.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRSSI.AppearanceCell.Options.UseFont = True
        Me.colRSSI.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRSSI.AppearanceHeader.Options.UseFont = True
        Me.colRSSI.Caption = "RSSI"
        Me.colRSSI.FieldName = "RSSI"
        Me.colRSSI.Name = "colRSSI"
        Me.colRSSI.Visible = True
        Me.colRSSI.VisibleIndex = 3
        Me.colRSSI.Width = 87
        '
        'colTimestamp
        '
        Me.colTimestamp.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTimestamp.AppearanceCell.Options.UseFont = True
        Me.colTimestamp.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTimestamp.AppearanceHeader.Options.UseFont = True
        Me.colTimestamp.Caption = "Timestamp"
        Me.colTimestamp.DisplayFormat.FormatString = "MM/dd/yyyy HH:mm:ss"
        Me.colTimestamp.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTimestamp.FieldName = "Timestamp"
        Me.colTimestamp.Name = "colTimestamp"
        Me.colTimestamp.Visible = True
        Me.colTimestamp.VisibleIndex = 4
        Me.colTimestamp.Width = 243
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Swis721 LtEx BT", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(249, 40)
        Me.lblType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(65, 26)
        Me.lblType.TabIndex = 167
        Me.lblType.Tag = "Model  :"
        Me.lblType.Text = "FAST12"
        '
        'FrmReportDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 639)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.gcReportDetailList)
        Me.Controls.Add(Me.lblComponent)
        Me.Controls.Add(Me.lblAssembly)
        Me.Controls.Add(Me.lblJobNum)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmReportDetail"
        Me.Text = "Component Observation History"
        CType(Me.gcReportDetailList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTagDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTagData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvReportDetailList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As Button
    Friend WithEvents lblJobNum As Label
    Friend WithEvents lblAssembly As Label
    Friend WithEvents lblComponent As Label
    Friend WithEvents gcReportDetailList As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvReportDetailList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents col_Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTimestamp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DsTagDataBindingSource As BindingSource
    Friend WithEvents DsTagData As dsTagData
    Friend WithEvents lblType As Label
    Friend WithEvents colObsType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAntenna As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRSSI As DevExpress.XtraGrid.Columns.GridColumn
End Class
