<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.lblStationName = New System.Windows.Forms.Label()
        Me.lblTagCount = New System.Windows.Forms.Label()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTags = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrReaderStartupExpire = New System.Windows.Forms.Timer(Me.components)
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.gcTags = New DevExpress.XtraGrid.GridControl()
        Me.DsTagDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsTagData = New Global.DorreLio.Visibility.dsTagData()
        Me.gvTags = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJobNbr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssembly = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colComponent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWidth = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tmrDisableReadDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCountResetCheck = New System.Windows.Forms.Timer(Me.components)
        Me.tmrStatusFlasher = New System.Windows.Forms.Timer(Me.components)
        Me.lblCoreStatus = New System.Windows.Forms.Label()
        Me.lblRFIDState = New System.Windows.Forms.Label()
        Me.lblReaderStatus = New System.Windows.Forms.Label()
        Me.picDorreLio = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblIOStatus = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.tmrStackLightReset = New System.Windows.Forms.Timer(Me.components)
        Me.cmsMenu.SuspendLayout()
        CType(Me.gcTags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTagDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTagData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDorreLio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStationName
        '
        Me.lblStationName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStationName.BackColor = System.Drawing.SystemColors.Control
        Me.lblStationName.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStationName.Location = New System.Drawing.Point(217, 9)
        Me.lblStationName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStationName.Name = "lblStationName"
        Me.lblStationName.Size = New System.Drawing.Size(533, 68)
        Me.lblStationName.TabIndex = 106
        Me.lblStationName.Tag = ""
        Me.lblStationName.Text = "Station Name"
        Me.lblStationName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTagCount
        '
        Me.lblTagCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTagCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblTagCount.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTagCount.Location = New System.Drawing.Point(213, 100)
        Me.lblTagCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTagCount.Name = "lblTagCount"
        Me.lblTagCount.Size = New System.Drawing.Size(537, 68)
        Me.lblTagCount.TabIndex = 105
        Me.lblTagCount.Tag = "Tags Read : {0}"
        Me.lblTagCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmsMenu
        '
        Me.cmsMenu.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuSep1, Me.mnuTags, Me.mnuSep2, Me.mnuExit})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(251, 136)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(250, 40)
        Me.mnuOptions.Text = "Configuration"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(247, 6)
        '
        'mnuTags
        '
        Me.mnuTags.Name = "mnuTags"
        Me.mnuTags.Size = New System.Drawing.Size(250, 40)
        Me.mnuTags.Text = "Tag Resolver"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(247, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(250, 40)
        Me.mnuExit.Text = "Exit"
        '
        'tmrReaderStartupExpire
        '
        Me.tmrReaderStartupExpire.Interval = 15000
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnMenu.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.Location = New System.Drawing.Point(733, 657)
        Me.btnMenu.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.btnMenu.Size = New System.Drawing.Size(219, 90)
        Me.btnMenu.TabIndex = 102
        Me.btnMenu.Text = "Menu"
        Me.btnMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'gcTags
        '
        Me.gcTags.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcTags.DataMember = "TagData"
        Me.gcTags.DataSource = Me.DsTagDataBindingSource
        Me.gcTags.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gcTags.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcTags.Location = New System.Drawing.Point(13, 183)
        Me.gcTags.MainView = Me.gvTags
        Me.gcTags.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gcTags.Name = "gcTags"
        Me.gcTags.Size = New System.Drawing.Size(933, 466)
        Me.gcTags.TabIndex = 154
        Me.gcTags.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTags})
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
        'gvTags
        '
        Me.gvTags.Appearance.HeaderPanel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvTags.Appearance.HeaderPanel.Options.UseFont = True
        Me.gvTags.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Id, Me.colJobNbr, Me.colAssembly, Me.colComponent, Me.colType, Me.colHeight, Me.colWidth})
        Me.gvTags.DetailHeight = 431
        Me.gvTags.GridControl = Me.gcTags
        Me.gvTags.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvTags.Name = "gvTags"
        Me.gvTags.OptionsBehavior.Editable = False
        Me.gvTags.OptionsEditForm.PopupEditFormWidth = 1067
        Me.gvTags.OptionsFind.AlwaysVisible = True
        Me.gvTags.OptionsFind.FindPanelLocation = DevExpress.XtraGrid.Views.Grid.GridFindPanelLocation.Bottom
        Me.gvTags.OptionsMenu.EnableFooterMenu = False
        Me.gvTags.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvTags.OptionsView.ColumnAutoWidth = False
        Me.gvTags.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvTags.OptionsView.ShowGroupPanel = False
        '
        'col_Id
        '
        Me.col_Id.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.col_Id.AppearanceCell.Options.UseFont = True
        Me.col_Id.FieldName = "Id"
        Me.col_Id.MinWidth = 27
        Me.col_Id.Name = "col_Id"
        Me.col_Id.Width = 100
        '
        'colJobNbr
        '
        Me.colJobNbr.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colJobNbr.AppearanceCell.Options.UseFont = True
        Me.colJobNbr.AppearanceHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colJobNbr.AppearanceHeader.Options.UseFont = True
        Me.colJobNbr.Caption = "Job #"
        Me.colJobNbr.FieldName = "JobNbr"
        Me.colJobNbr.MinWidth = 27
        Me.colJobNbr.Name = "colJobNbr"
        Me.colJobNbr.Visible = True
        Me.colJobNbr.VisibleIndex = 0
        Me.colJobNbr.Width = 193
        '
        'colAssembly
        '
        Me.colAssembly.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAssembly.AppearanceCell.Options.UseFont = True
        Me.colAssembly.AppearanceHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAssembly.AppearanceHeader.Options.UseFont = True
        Me.colAssembly.Caption = "Assembly"
        Me.colAssembly.FieldName = "_Assembly"
        Me.colAssembly.MinWidth = 25
        Me.colAssembly.Name = "colAssembly"
        Me.colAssembly.Visible = True
        Me.colAssembly.VisibleIndex = 1
        Me.colAssembly.Width = 153
        '
        'colComponent
        '
        Me.colComponent.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colComponent.AppearanceCell.Options.UseFont = True
        Me.colComponent.AppearanceHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colComponent.AppearanceHeader.Options.UseFont = True
        Me.colComponent.Caption = "Component"
        Me.colComponent.FieldName = "Component"
        Me.colComponent.MinWidth = 25
        Me.colComponent.Name = "colComponent"
        Me.colComponent.Visible = True
        Me.colComponent.VisibleIndex = 2
        Me.colComponent.Width = 183
        '
        'colType
        '
        Me.colType.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colType.AppearanceCell.Options.UseFont = True
        Me.colType.AppearanceHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colType.AppearanceHeader.Options.UseFont = True
        Me.colType.Caption = "Type"
        Me.colType.FieldName = "Type"
        Me.colType.MinWidth = 27
        Me.colType.Name = "colType"
        Me.colType.Visible = True
        Me.colType.VisibleIndex = 3
        Me.colType.Width = 216
        '
        'colHeight
        '
        Me.colHeight.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colHeight.AppearanceCell.Options.UseFont = True
        Me.colHeight.AppearanceCell.Options.UseTextOptions = True
        Me.colHeight.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colHeight.AppearanceHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colHeight.AppearanceHeader.Options.UseFont = True
        Me.colHeight.Caption = "Height"
        Me.colHeight.FieldName = "Height"
        Me.colHeight.MinWidth = 27
        Me.colHeight.Name = "colHeight"
        Me.colHeight.Visible = True
        Me.colHeight.VisibleIndex = 4
        Me.colHeight.Width = 193
        '
        'colWidth
        '
        Me.colWidth.AppearanceCell.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colWidth.AppearanceCell.Options.UseFont = True
        Me.colWidth.AppearanceCell.Options.UseTextOptions = True
        Me.colWidth.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colWidth.AppearanceHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colWidth.AppearanceHeader.Options.UseFont = True
        Me.colWidth.Caption = "Width"
        Me.colWidth.FieldName = "Width"
        Me.colWidth.MinWidth = 27
        Me.colWidth.Name = "colWidth"
        Me.colWidth.Visible = True
        Me.colWidth.VisibleIndex = 5
        Me.colWidth.Width = 227
        '
        'tmrDisableReadDelay
        '
        Me.tmrDisableReadDelay.Interval = 1500
        '
        'tmrCountResetCheck
        '
        Me.tmrCountResetCheck.Interval = 60000
        '
        'tmrStatusFlasher
        '
        Me.tmrStatusFlasher.Interval = 500
        '
        'lblCoreStatus
        '
        Me.lblCoreStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCoreStatus.BackColor = System.Drawing.Color.Red
        Me.lblCoreStatus.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoreStatus.Location = New System.Drawing.Point(16, 676)
        Me.lblCoreStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCoreStatus.Name = "lblCoreStatus"
        Me.lblCoreStatus.Size = New System.Drawing.Size(184, 62)
        Me.lblCoreStatus.TabIndex = 156
        Me.lblCoreStatus.Tag = "Core Status : {0}"
        Me.lblCoreStatus.Text = "Not Connected"
        Me.lblCoreStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRFIDState
        '
        Me.lblRFIDState.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRFIDState.BackColor = System.Drawing.Color.Red
        Me.lblRFIDState.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRFIDState.Location = New System.Drawing.Point(427, 676)
        Me.lblRFIDState.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRFIDState.Name = "lblRFIDState"
        Me.lblRFIDState.Size = New System.Drawing.Size(211, 62)
        Me.lblRFIDState.TabIndex = 158
        Me.lblRFIDState.Tag = "RFID State : {0}"
        Me.lblRFIDState.Text = "Not Connected"
        Me.lblRFIDState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReaderStatus
        '
        Me.lblReaderStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblReaderStatus.BackColor = System.Drawing.Color.Red
        Me.lblReaderStatus.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReaderStatus.Location = New System.Drawing.Point(208, 676)
        Me.lblReaderStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReaderStatus.Name = "lblReaderStatus"
        Me.lblReaderStatus.Size = New System.Drawing.Size(211, 62)
        Me.lblReaderStatus.TabIndex = 157
        Me.lblReaderStatus.Tag = "Reader Status : {0}"
        Me.lblReaderStatus.Text = "Not Connected"
        Me.lblReaderStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picDorreLio
        '
        Me.picDorreLio.BackColor = System.Drawing.SystemColors.ControlText
        Me.picDorreLio.Image = My.Resources.Resources.LORVOTOR_Logo_White_Horz
        Me.picDorreLio.Location = New System.Drawing.Point(5, 5)
        Me.picDorreLio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picDorreLio.Name = "picDorreLio"
        Me.picDorreLio.Size = New System.Drawing.Size(205, 89)
        Me.picDorreLio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDorreLio.TabIndex = 160
        Me.picDorreLio.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PictureBox2.Image = My.Resources.Resources.Apex_Logo_11_30_17_cmyk_MASTER
        Me.PictureBox2.Location = New System.Drawing.Point(757, 5)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(205, 89)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 159
        Me.PictureBox2.TabStop = False
        '
        'lblIOStatus
        '
        Me.lblIOStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIOStatus.BackColor = System.Drawing.Color.Red
        Me.lblIOStatus.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIOStatus.Location = New System.Drawing.Point(645, 676)
        Me.lblIOStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIOStatus.Name = "lblIOStatus"
        Me.lblIOStatus.Size = New System.Drawing.Size(184, 62)
        Me.lblIOStatus.TabIndex = 161
        Me.lblIOStatus.Tag = "IO Status : {0}"
        Me.lblIOStatus.Text = "Not Connected"
        Me.lblIOStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnClear.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(564, 657)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(161, 90)
        Me.btnClear.TabIndex = 155
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'tmrStackLightReset
        '
        Me.tmrStackLightReset.Interval = 1500
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(965, 763)
        Me.Controls.Add(Me.lblIOStatus)
        Me.Controls.Add(Me.picDorreLio)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblRFIDState)
        Me.Controls.Add(Me.lblReaderStatus)
        Me.Controls.Add(Me.lblCoreStatus)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.gcTags)
        Me.Controls.Add(Me.lblStationName)
        Me.Controls.Add(Me.lblTagCount)
        Me.Controls.Add(Me.btnMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FrmMain"
        Me.Text = "Tag Observation"
        Me.cmsMenu.ResumeLayout(False)
        CType(Me.gcTags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTagDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTagData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDorreLio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents lblStationName As System.Windows.Forms.Label
    Friend WithEvents lblTagCount As System.Windows.Forms.Label

    '*****************************************************************
    'MenuStrip cmsMenu - Menu Strip Values configured in Form Designer Window
    '*****************************************************************
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrReaderStartupExpire As System.Windows.Forms.Timer

    Friend WithEvents gcTags As DevExpress.XtraGrid.GridControl

    Friend WithEvents gvTags As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents col_Id As DevExpress.XtraGrid.Columns.GridColumn

    Friend WithEvents colJobNbr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DsTagDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsTagData As Global.DorreLio.Visibility.dsTagData
    Friend WithEvents colHeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWidth As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tmrDisableReadDelay As System.Windows.Forms.Timer
    Friend WithEvents tmrCountResetCheck As System.Windows.Forms.Timer
    Friend WithEvents tmrStatusFlasher As System.Windows.Forms.Timer
    Friend WithEvents colAssembly As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colComponent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblCoreStatus As System.Windows.Forms.Label
    Friend WithEvents lblRFIDState As System.Windows.Forms.Label
    Friend WithEvents lblReaderStatus As System.Windows.Forms.Label
    Friend WithEvents picDorreLio As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblIOStatus As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents tmrStackLightReset As System.Windows.Forms.Timer
    Friend WithEvents mnuTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
End Class
