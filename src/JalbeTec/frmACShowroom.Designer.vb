Imports System.ComponentModel

Namespace JalbeTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmACShowroom
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmACShowroom))
        Me.lvBrands = New System.Windows.Forms.ListView()
        Me.ilBrands = New System.Windows.Forms.ImageList(Me.components)
        Me.scCars = New System.Windows.Forms.SplitContainer()
        Me.lvCars = New System.Windows.Forms.ListView()
        Me.cmsCars = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiOpenCarFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmsiRemoveCar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ilCars = New System.Windows.Forms.ImageList(Me.components)
        Me.pnCar = New System.Windows.Forms.Panel()
        Me.scSkins = New System.Windows.Forms.SplitContainer()
        Me.tlpCar = New System.Windows.Forms.TableLayoutPanel()
        Me.pnCarDetails = New System.Windows.Forms.Panel()
        Me.lvCarDetails = New System.Windows.Forms.ListView()
        Me.chProp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdCarPanelLeft = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pbPreview = New System.Windows.Forms.PictureBox()
        Me.cmsOpened = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiOOpenCarFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiORemoveCar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiOOpenSkinFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiORemoveSkin = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnSkinDetails = New System.Windows.Forms.Panel()
        Me.lvSkinDetails = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdCarPanelRight = New System.Windows.Forms.Button()
        Me.lbCarName = New System.Windows.Forms.Label()
        Me.cmd3DShowroom = New System.Windows.Forms.Button()
        Me.cbTrack = New System.Windows.Forms.ComboBox()
        Me.lvSkins = New System.Windows.Forms.ListView()
        Me.cmsSkins = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmsiOpenSkinFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmsiRemoveSkin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ilSkins = New System.Windows.Forms.ImageList(Me.components)
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tsslMain = New System.Windows.Forms.ToolStripStatusLabel()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.fdbMain = New System.Windows.Forms.FolderBrowserDialog()
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.tscMain = New System.Windows.Forms.ToolStripContainer()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.mnFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSetAssettoCorsaPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnEdit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnOpenCarFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDeleteCarFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnOpenSkinFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDeleteSkinFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnView = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnShowCarDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnShowSkinDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbSearch = New System.Windows.Forms.ToolStripLabel()
        Me.edSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.cmdClearSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        CType(Me.scCars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scCars.Panel1.SuspendLayout()
        Me.scCars.Panel2.SuspendLayout()
        Me.scCars.SuspendLayout()
        Me.cmsCars.SuspendLayout()
        Me.pnCar.SuspendLayout()
        CType(Me.scSkins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSkins.Panel1.SuspendLayout()
        Me.scSkins.Panel2.SuspendLayout()
        Me.scSkins.SuspendLayout()
        Me.tlpCar.SuspendLayout()
        Me.pnCarDetails.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsOpened.SuspendLayout()
        Me.pnSkinDetails.SuspendLayout()
        Me.cmsSkins.SuspendLayout()
        Me.ssMain.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.tscMain.ContentPanel.SuspendLayout()
        Me.tscMain.TopToolStripPanel.SuspendLayout()
        Me.tscMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvBrands
        '
        Me.lvBrands.BackColor = System.Drawing.Color.DimGray
        Me.lvBrands.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvBrands.ForeColor = System.Drawing.Color.White
        Me.lvBrands.LargeImageList = Me.ilBrands
        Me.lvBrands.Location = New System.Drawing.Point(0, 0)
        Me.lvBrands.MultiSelect = False
        Me.lvBrands.Name = "lvBrands"
        Me.lvBrands.ShowGroups = False
        Me.lvBrands.Size = New System.Drawing.Size(813, 99)
        Me.lvBrands.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvBrands.TabIndex = 0
        Me.lvBrands.UseCompatibleStateImageBehavior = False
        '
        'ilBrands
        '
        Me.ilBrands.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilBrands.ImageSize = New System.Drawing.Size(64, 64)
        Me.ilBrands.TransparentColor = System.Drawing.Color.Transparent
        '
        'scCars
        '
        Me.scCars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scCars.Location = New System.Drawing.Point(0, 0)
        Me.scCars.Name = "scCars"
        '
        'scCars.Panel1
        '
        Me.scCars.Panel1.Controls.Add(Me.lvCars)
        Me.scCars.Panel1MinSize = 100
        '
        'scCars.Panel2
        '
        Me.scCars.Panel2.Controls.Add(Me.pnCar)
        Me.scCars.Size = New System.Drawing.Size(813, 428)
        Me.scCars.SplitterDistance = 300
        Me.scCars.SplitterWidth = 5
        Me.scCars.TabIndex = 1
        '
        'lvCars
        '
        Me.lvCars.BackColor = System.Drawing.Color.DimGray
        Me.lvCars.ContextMenuStrip = Me.cmsCars
        Me.lvCars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCars.ForeColor = System.Drawing.Color.White
        Me.lvCars.LargeImageList = Me.ilCars
        Me.lvCars.Location = New System.Drawing.Point(0, 0)
        Me.lvCars.MultiSelect = False
        Me.lvCars.Name = "lvCars"
        Me.lvCars.ShowGroups = False
        Me.lvCars.Size = New System.Drawing.Size(300, 428)
        Me.lvCars.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvCars.TabIndex = 1
        Me.lvCars.UseCompatibleStateImageBehavior = False
        '
        'cmsCars
        '
        Me.cmsCars.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpenCarFolder, Me.tmsiRemoveCar})
        Me.cmsCars.Name = "cmsCars"
        Me.cmsCars.Size = New System.Drawing.Size(161, 48)
        '
        'tsmiOpenCarFolder
        '
        Me.tsmiOpenCarFolder.Image = CType(resources.GetObject("tsmiOpenCarFolder.Image"), System.Drawing.Image)
        Me.tsmiOpenCarFolder.Name = "tsmiOpenCarFolder"
        Me.tsmiOpenCarFolder.Size = New System.Drawing.Size(160, 22)
        Me.tsmiOpenCarFolder.Text = "Open Car Folder"
        '
        'tmsiRemoveCar
        '
        Me.tmsiRemoveCar.Image = CType(resources.GetObject("tmsiRemoveCar.Image"), System.Drawing.Image)
        Me.tmsiRemoveCar.Name = "tmsiRemoveCar"
        Me.tmsiRemoveCar.Size = New System.Drawing.Size(160, 22)
        Me.tmsiRemoveCar.Text = "Remove Car"
        '
        'ilCars
        '
        Me.ilCars.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCars.ImageSize = New System.Drawing.Size(128, 72)
        Me.ilCars.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnCar
        '
        Me.pnCar.Controls.Add(Me.scSkins)
        Me.pnCar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCar.Location = New System.Drawing.Point(0, 0)
        Me.pnCar.Name = "pnCar"
        Me.pnCar.Size = New System.Drawing.Size(508, 428)
        Me.pnCar.TabIndex = 0
        '
        'scSkins
        '
        Me.scSkins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSkins.Location = New System.Drawing.Point(0, 0)
        Me.scSkins.Name = "scSkins"
        Me.scSkins.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scSkins.Panel1
        '
        Me.scSkins.Panel1.Controls.Add(Me.tlpCar)
        Me.scSkins.Panel1.Controls.Add(Me.lbCarName)
        '
        'scSkins.Panel2
        '
        Me.scSkins.Panel2.Controls.Add(Me.cmd3DShowroom)
        Me.scSkins.Panel2.Controls.Add(Me.cbTrack)
        Me.scSkins.Panel2.Controls.Add(Me.lvSkins)
        Me.scSkins.Size = New System.Drawing.Size(508, 428)
        Me.scSkins.SplitterDistance = 270
        Me.scSkins.TabIndex = 3
        '
        'tlpCar
        '
        Me.tlpCar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpCar.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpCar.ColumnCount = 3
        Me.tlpCar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpCar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 222.0!))
        Me.tlpCar.Controls.Add(Me.pnCarDetails, 0, 0)
        Me.tlpCar.Controls.Add(Me.Panel2, 1, 0)
        Me.tlpCar.Controls.Add(Me.pnSkinDetails, 2, 0)
        Me.tlpCar.Location = New System.Drawing.Point(0, 31)
        Me.tlpCar.Name = "tlpCar"
        Me.tlpCar.RowCount = 1
        Me.tlpCar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCar.Size = New System.Drawing.Size(508, 236)
        Me.tlpCar.TabIndex = 2
        '
        'pnCarDetails
        '
        Me.pnCarDetails.Controls.Add(Me.lvCarDetails)
        Me.pnCarDetails.Controls.Add(Me.cmdCarPanelLeft)
        Me.pnCarDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCarDetails.Location = New System.Drawing.Point(1, 1)
        Me.pnCarDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.pnCarDetails.Name = "pnCarDetails"
        Me.pnCarDetails.Size = New System.Drawing.Size(200, 234)
        Me.pnCarDetails.TabIndex = 0
        '
        'lvCarDetails
        '
        Me.lvCarDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lvCarDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProp, Me.chValue})
        Me.lvCarDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCarDetails.ForeColor = System.Drawing.Color.White
        Me.lvCarDetails.FullRowSelect = True
        Me.lvCarDetails.Location = New System.Drawing.Point(0, 0)
        Me.lvCarDetails.MultiSelect = False
        Me.lvCarDetails.Name = "lvCarDetails"
        Me.lvCarDetails.ShowGroups = False
        Me.lvCarDetails.ShowItemToolTips = True
        Me.lvCarDetails.Size = New System.Drawing.Size(185, 234)
        Me.lvCarDetails.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvCarDetails.TabIndex = 1
        Me.lvCarDetails.UseCompatibleStateImageBehavior = False
        Me.lvCarDetails.View = System.Windows.Forms.View.Details
        '
        'chProp
        '
        Me.chProp.Text = "Property"
        Me.chProp.Width = 100
        '
        'chValue
        '
        Me.chValue.Text = "Value"
        Me.chValue.Width = 280
        '
        'cmdCarPanelLeft
        '
        Me.cmdCarPanelLeft.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdCarPanelLeft.Location = New System.Drawing.Point(185, 0)
        Me.cmdCarPanelLeft.Name = "cmdCarPanelLeft"
        Me.cmdCarPanelLeft.Size = New System.Drawing.Size(15, 234)
        Me.cmdCarPanelLeft.TabIndex = 0
        Me.cmdCarPanelLeft.Text = "<"
        Me.ttMain.SetToolTip(Me.cmdCarPanelLeft, "Close Car Details")
        Me.cmdCarPanelLeft.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pbPreview)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(202, 1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(82, 234)
        Me.Panel2.TabIndex = 1
        '
        'pbPreview
        '
        Me.pbPreview.BackColor = System.Drawing.Color.Black
        Me.pbPreview.ContextMenuStrip = Me.cmsOpened
        Me.pbPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbPreview.Location = New System.Drawing.Point(0, 0)
        Me.pbPreview.Name = "pbPreview"
        Me.pbPreview.Size = New System.Drawing.Size(82, 234)
        Me.pbPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbPreview.TabIndex = 0
        Me.pbPreview.TabStop = False
        '
        'cmsOpened
        '
        Me.cmsOpened.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOOpenCarFolder, Me.tsmiORemoveCar, Me.ToolStripMenuItem2, Me.tsmiOOpenSkinFolder, Me.tsmiORemoveSkin})
        Me.cmsOpened.Name = "cmsOpened"
        Me.cmsOpened.Size = New System.Drawing.Size(165, 98)
        '
        'tsmiOOpenCarFolder
        '
        Me.tsmiOOpenCarFolder.Image = CType(resources.GetObject("tsmiOOpenCarFolder.Image"), System.Drawing.Image)
        Me.tsmiOOpenCarFolder.Name = "tsmiOOpenCarFolder"
        Me.tsmiOOpenCarFolder.Size = New System.Drawing.Size(164, 22)
        Me.tsmiOOpenCarFolder.Text = "Open Car Folder"
        '
        'tsmiORemoveCar
        '
        Me.tsmiORemoveCar.Image = CType(resources.GetObject("tsmiORemoveCar.Image"), System.Drawing.Image)
        Me.tsmiORemoveCar.Name = "tsmiORemoveCar"
        Me.tsmiORemoveCar.Size = New System.Drawing.Size(164, 22)
        Me.tsmiORemoveCar.Text = "Remove Car"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(161, 6)
        '
        'tsmiOOpenSkinFolder
        '
        Me.tsmiOOpenSkinFolder.Image = CType(resources.GetObject("tsmiOOpenSkinFolder.Image"), System.Drawing.Image)
        Me.tsmiOOpenSkinFolder.Name = "tsmiOOpenSkinFolder"
        Me.tsmiOOpenSkinFolder.Size = New System.Drawing.Size(164, 22)
        Me.tsmiOOpenSkinFolder.Text = "Open Skin Folder"
        '
        'tsmiORemoveSkin
        '
        Me.tsmiORemoveSkin.Image = CType(resources.GetObject("tsmiORemoveSkin.Image"), System.Drawing.Image)
        Me.tsmiORemoveSkin.Name = "tsmiORemoveSkin"
        Me.tsmiORemoveSkin.Size = New System.Drawing.Size(164, 22)
        Me.tsmiORemoveSkin.Text = "Remove Skin"
        '
        'pnSkinDetails
        '
        Me.pnSkinDetails.Controls.Add(Me.lvSkinDetails)
        Me.pnSkinDetails.Controls.Add(Me.cmdCarPanelRight)
        Me.pnSkinDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnSkinDetails.Location = New System.Drawing.Point(285, 1)
        Me.pnSkinDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.pnSkinDetails.Name = "pnSkinDetails"
        Me.pnSkinDetails.Size = New System.Drawing.Size(222, 234)
        Me.pnSkinDetails.TabIndex = 2
        '
        'lvSkinDetails
        '
        Me.lvSkinDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lvSkinDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvSkinDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSkinDetails.ForeColor = System.Drawing.Color.White
        Me.lvSkinDetails.FullRowSelect = True
        Me.lvSkinDetails.Location = New System.Drawing.Point(15, 0)
        Me.lvSkinDetails.MultiSelect = False
        Me.lvSkinDetails.Name = "lvSkinDetails"
        Me.lvSkinDetails.ShowGroups = False
        Me.lvSkinDetails.ShowItemToolTips = True
        Me.lvSkinDetails.Size = New System.Drawing.Size(207, 234)
        Me.lvSkinDetails.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvSkinDetails.TabIndex = 2
        Me.lvSkinDetails.UseCompatibleStateImageBehavior = False
        Me.lvSkinDetails.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Property"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 280
        '
        'cmdCarPanelRight
        '
        Me.cmdCarPanelRight.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdCarPanelRight.Location = New System.Drawing.Point(0, 0)
        Me.cmdCarPanelRight.Name = "cmdCarPanelRight"
        Me.cmdCarPanelRight.Size = New System.Drawing.Size(15, 234)
        Me.cmdCarPanelRight.TabIndex = 1
        Me.cmdCarPanelRight.Text = ">"
        Me.ttMain.SetToolTip(Me.cmdCarPanelRight, "Close Skin Details")
        Me.cmdCarPanelRight.UseVisualStyleBackColor = True
        '
        'lbCarName
        '
        Me.lbCarName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCarName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCarName.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCarName.ForeColor = System.Drawing.Color.White
        Me.lbCarName.Location = New System.Drawing.Point(0, 0)
        Me.lbCarName.Name = "lbCarName"
        Me.lbCarName.Size = New System.Drawing.Size(508, 28)
        Me.lbCarName.TabIndex = 1
        Me.lbCarName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd3DShowroom
        '
        Me.cmd3DShowroom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd3DShowroom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd3DShowroom.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd3DShowroom.ForeColor = System.Drawing.Color.White
        Me.cmd3DShowroom.Location = New System.Drawing.Point(307, 121)
        Me.cmd3DShowroom.Name = "cmd3DShowroom"
        Me.cmd3DShowroom.Size = New System.Drawing.Size(201, 31)
        Me.cmd3DShowroom.TabIndex = 3
        Me.cmd3DShowroom.Text = "Launch 3D Showroom"
        Me.cmd3DShowroom.UseVisualStyleBackColor = True
        '
        'cbTrack
        '
        Me.cbTrack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbTrack.BackColor = System.Drawing.Color.DimGray
        Me.cbTrack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTrack.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTrack.ForeColor = System.Drawing.Color.White
        Me.cbTrack.FormattingEnabled = True
        Me.cbTrack.Location = New System.Drawing.Point(0, 121)
        Me.cbTrack.Name = "cbTrack"
        Me.cbTrack.Size = New System.Drawing.Size(301, 31)
        Me.cbTrack.Sorted = True
        Me.cbTrack.TabIndex = 4
        '
        'lvSkins
        '
        Me.lvSkins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSkins.BackColor = System.Drawing.Color.DimGray
        Me.lvSkins.ContextMenuStrip = Me.cmsSkins
        Me.lvSkins.ForeColor = System.Drawing.Color.White
        Me.lvSkins.LargeImageList = Me.ilSkins
        Me.lvSkins.Location = New System.Drawing.Point(0, 0)
        Me.lvSkins.MultiSelect = False
        Me.lvSkins.Name = "lvSkins"
        Me.lvSkins.ShowGroups = False
        Me.lvSkins.Size = New System.Drawing.Size(508, 115)
        Me.lvSkins.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvSkins.TabIndex = 2
        Me.lvSkins.UseCompatibleStateImageBehavior = False
        '
        'cmsSkins
        '
        Me.cmsSkins.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmsiOpenSkinFolder, Me.tmsiRemoveSkin})
        Me.cmsSkins.Name = "cmsCars"
        Me.cmsSkins.Size = New System.Drawing.Size(165, 48)
        '
        'tmsiOpenSkinFolder
        '
        Me.tmsiOpenSkinFolder.Image = CType(resources.GetObject("tmsiOpenSkinFolder.Image"), System.Drawing.Image)
        Me.tmsiOpenSkinFolder.Name = "tmsiOpenSkinFolder"
        Me.tmsiOpenSkinFolder.Size = New System.Drawing.Size(164, 22)
        Me.tmsiOpenSkinFolder.Text = "Open Skin Folder"
        '
        'tmsiRemoveSkin
        '
        Me.tmsiRemoveSkin.Image = CType(resources.GetObject("tmsiRemoveSkin.Image"), System.Drawing.Image)
        Me.tmsiRemoveSkin.Name = "tmsiRemoveSkin"
        Me.tmsiRemoveSkin.Size = New System.Drawing.Size(164, 22)
        Me.tmsiRemoveSkin.Text = "Remove Skin"
        '
        'ilSkins
        '
        Me.ilSkins.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSkins.ImageSize = New System.Drawing.Size(64, 64)
        Me.ilSkins.TransparentColor = System.Drawing.Color.Transparent
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMain})
        Me.ssMain.Location = New System.Drawing.Point(0, 556)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.ssMain.Size = New System.Drawing.Size(813, 22)
        Me.ssMain.TabIndex = 3
        Me.ssMain.Text = "StatusStrip1"
        '
        'tsslMain
        '
        Me.tsslMain.ForeColor = System.Drawing.Color.White
        Me.tsslMain.Name = "tsslMain"
        Me.tsslMain.Size = New System.Drawing.Size(796, 17)
        Me.tsslMain.Spring = True
        Me.tsslMain.Text = "Loading ..."
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.lvBrands)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.scCars)
        Me.scMain.Size = New System.Drawing.Size(813, 531)
        Me.scMain.SplitterDistance = 99
        Me.scMain.TabIndex = 4
        '
        'tscMain
        '
        Me.tscMain.BottomToolStripPanelVisible = False
        '
        'tscMain.ContentPanel
        '
        Me.tscMain.ContentPanel.Controls.Add(Me.scMain)
        Me.tscMain.ContentPanel.Size = New System.Drawing.Size(813, 531)
        Me.tscMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tscMain.LeftToolStripPanelVisible = False
        Me.tscMain.Location = New System.Drawing.Point(0, 0)
        Me.tscMain.Name = "tscMain"
        Me.tscMain.RightToolStripPanelVisible = False
        Me.tscMain.Size = New System.Drawing.Size(813, 556)
        Me.tscMain.TabIndex = 5
        Me.tscMain.Text = "ToolStripContainer1"
        '
        'tscMain.TopToolStripPanel
        '
        Me.tscMain.TopToolStripPanel.Controls.Add(Me.tsMain)
        '
        'tsMain
        '
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnEdit, Me.mnView, Me.mnHelp, Me.ToolStripSeparator1, Me.lbSearch, Me.edSearch, Me.cmdClearSearch, Me.cmdSearch})
        Me.tsMain.Location = New System.Drawing.Point(3, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(534, 25)
        Me.tsMain.TabIndex = 0
        '
        'mnFile
        '
        Me.mnFile.AutoToolTip = False
        Me.mnFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnRefresh, Me.mnSetAssettoCorsaPath, Me.ToolStripMenuItem4, Me.mnExit})
        Me.mnFile.Image = CType(resources.GetObject("mnFile.Image"), System.Drawing.Image)
        Me.mnFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnFile.Name = "mnFile"
        Me.mnFile.ShowDropDownArrow = False
        Me.mnFile.Size = New System.Drawing.Size(29, 22)
        Me.mnFile.Text = "&File"
        '
        'mnRefresh
        '
        Me.mnRefresh.Name = "mnRefresh"
        Me.mnRefresh.Size = New System.Drawing.Size(192, 22)
        Me.mnRefresh.Text = "&Refresh"
        '
        'mnSetAssettoCorsaPath
        '
        Me.mnSetAssettoCorsaPath.Name = "mnSetAssettoCorsaPath"
        Me.mnSetAssettoCorsaPath.Size = New System.Drawing.Size(192, 22)
        Me.mnSetAssettoCorsaPath.Text = "&Set Assetto Corsa Path"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(189, 6)
        '
        'mnExit
        '
        Me.mnExit.Name = "mnExit"
        Me.mnExit.Size = New System.Drawing.Size(192, 22)
        Me.mnExit.Text = "&Exit"
        '
        'mnEdit
        '
        Me.mnEdit.AutoToolTip = False
        Me.mnEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnOpenCarFolder, Me.mnDeleteCarFolder, Me.ToolStripMenuItem5, Me.mnOpenSkinFolder, Me.mnDeleteSkinFolder})
        Me.mnEdit.Image = CType(resources.GetObject("mnEdit.Image"), System.Drawing.Image)
        Me.mnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnEdit.Name = "mnEdit"
        Me.mnEdit.ShowDropDownArrow = False
        Me.mnEdit.Size = New System.Drawing.Size(31, 22)
        Me.mnEdit.Text = "&Edit"
        '
        'mnOpenCarFolder
        '
        Me.mnOpenCarFolder.Name = "mnOpenCarFolder"
        Me.mnOpenCarFolder.Size = New System.Drawing.Size(168, 22)
        Me.mnOpenCarFolder.Text = "Open Car Folder"
        '
        'mnDeleteCarFolder
        '
        Me.mnDeleteCarFolder.Name = "mnDeleteCarFolder"
        Me.mnDeleteCarFolder.Size = New System.Drawing.Size(168, 22)
        Me.mnDeleteCarFolder.Text = "Delete Car Folder"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 6)
        '
        'mnOpenSkinFolder
        '
        Me.mnOpenSkinFolder.Name = "mnOpenSkinFolder"
        Me.mnOpenSkinFolder.Size = New System.Drawing.Size(168, 22)
        Me.mnOpenSkinFolder.Text = "Open Skin Folder"
        '
        'mnDeleteSkinFolder
        '
        Me.mnDeleteSkinFolder.Name = "mnDeleteSkinFolder"
        Me.mnDeleteSkinFolder.Size = New System.Drawing.Size(168, 22)
        Me.mnDeleteSkinFolder.Text = "Delete Skin Folder"
        '
        'mnView
        '
        Me.mnView.AutoToolTip = False
        Me.mnView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnShowCarDetails, Me.mnShowSkinDetails})
        Me.mnView.Image = CType(resources.GetObject("mnView.Image"), System.Drawing.Image)
        Me.mnView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnView.Name = "mnView"
        Me.mnView.ShowDropDownArrow = False
        Me.mnView.Size = New System.Drawing.Size(36, 22)
        Me.mnView.Text = "&View"
        '
        'mnShowCarDetails
        '
        Me.mnShowCarDetails.Name = "mnShowCarDetails"
        Me.mnShowCarDetails.Size = New System.Drawing.Size(166, 22)
        Me.mnShowCarDetails.Text = "Show &Car Details"
        '
        'mnShowSkinDetails
        '
        Me.mnShowSkinDetails.Name = "mnShowSkinDetails"
        Me.mnShowSkinDetails.Size = New System.Drawing.Size(166, 22)
        Me.mnShowSkinDetails.Text = "Show &Skin Details"
        '
        'mnHelp
        '
        Me.mnHelp.AutoToolTip = False
        Me.mnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnAbout})
        Me.mnHelp.Image = CType(resources.GetObject("mnHelp.Image"), System.Drawing.Image)
        Me.mnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.ShowDropDownArrow = False
        Me.mnHelp.Size = New System.Drawing.Size(36, 22)
        Me.mnHelp.Text = "&Help"
        '
        'mnAbout
        '
        Me.mnAbout.Name = "mnAbout"
        Me.mnAbout.Size = New System.Drawing.Size(107, 22)
        Me.mnAbout.Text = "&About"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'lbSearch
        '
        Me.lbSearch.Name = "lbSearch"
        Me.lbSearch.Size = New System.Drawing.Size(45, 22)
        Me.lbSearch.Text = "Search:"
        '
        'edSearch
        '
        Me.edSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.edSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.edSearch.AutoSize = False
        Me.edSearch.Name = "edSearch"
        Me.edSearch.Size = New System.Drawing.Size(300, 25)
        '
        'cmdClearSearch
        '
        Me.cmdClearSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdClearSearch.Image = CType(resources.GetObject("cmdClearSearch.Image"), System.Drawing.Image)
        Me.cmdClearSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClearSearch.Name = "cmdClearSearch"
        Me.cmdClearSearch.Size = New System.Drawing.Size(23, 22)
        Me.cmdClearSearch.Text = "Clear Search"
        '
        'cmdSearch
        '
        Me.cmdSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(23, 22)
        Me.cmdSearch.Text = "Search"
        '
        'frmACShowroom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(813, 578)
        Me.Controls.Add(Me.tscMain)
        Me.Controls.Add(Me.ssMain)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmACShowroom"
        Me.Text = "ACShowroom View"
        Me.scCars.Panel1.ResumeLayout(False)
        Me.scCars.Panel2.ResumeLayout(False)
        CType(Me.scCars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scCars.ResumeLayout(False)
        Me.cmsCars.ResumeLayout(False)
        Me.pnCar.ResumeLayout(False)
        Me.scSkins.Panel1.ResumeLayout(False)
        Me.scSkins.Panel2.ResumeLayout(False)
        CType(Me.scSkins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSkins.ResumeLayout(False)
        Me.tlpCar.ResumeLayout(False)
        Me.pnCarDetails.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.pbPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsOpened.ResumeLayout(False)
        Me.pnSkinDetails.ResumeLayout(False)
        Me.cmsSkins.ResumeLayout(False)
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.tscMain.ContentPanel.ResumeLayout(False)
        Me.tscMain.TopToolStripPanel.ResumeLayout(False)
        Me.tscMain.TopToolStripPanel.PerformLayout()
        Me.tscMain.ResumeLayout(False)
        Me.tscMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvBrands As System.Windows.Forms.ListView
    Friend WithEvents scCars As System.Windows.Forms.SplitContainer
    Friend WithEvents lvCars As System.Windows.Forms.ListView
    Friend WithEvents pnCar As System.Windows.Forms.Panel
    Friend WithEvents lvSkins As System.Windows.Forms.ListView
    Friend WithEvents pbPreview As System.Windows.Forms.PictureBox
    Friend WithEvents ilCars As System.Windows.Forms.ImageList
    Friend WithEvents ilSkins As System.Windows.Forms.ImageList
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents ilBrands As System.Windows.Forms.ImageList
    Friend WithEvents tsslMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents scSkins As System.Windows.Forms.SplitContainer
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cmd3DShowroom As System.Windows.Forms.Button
    Friend WithEvents fdbMain As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbTrack As System.Windows.Forms.ComboBox
    Friend WithEvents lbCarName As System.Windows.Forms.Label
    Friend WithEvents cmsCars As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiOpenCarFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsiRemoveCar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSkins As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmsiOpenSkinFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsiRemoveSkin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpCar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnCarDetails As System.Windows.Forms.Panel
    Friend WithEvents cmdCarPanelLeft As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnSkinDetails As System.Windows.Forms.Panel
    Friend WithEvents cmdCarPanelRight As System.Windows.Forms.Button
    Friend WithEvents lvCarDetails As System.Windows.Forms.ListView
    Friend WithEvents chProp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents lvSkinDetails As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmsOpened As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiOOpenCarFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiORemoveCar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiOOpenSkinFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiORemoveSkin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscMain As System.Windows.Forms.ToolStripContainer
    Friend WithEvents edSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClearSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSetAssettoCorsaPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnEdit As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnOpenCarFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDeleteCarFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnOpenSkinFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDeleteSkinFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnView As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnShowCarDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnShowSkinDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbSearch As System.Windows.Forms.ToolStripLabel

End Class
End Namespace
