Partial Class frmPP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPP))
        Me.txtDefinition = New System.Windows.Forms.TextBox()
        Me.pnlTables = New System.Windows.Forms.Panel()
        Me.chkClients = New System.Windows.Forms.CheckBox()
        Me.optPanchang = New System.Windows.Forms.RadioButton()
        Me.optYoginiDasaPred = New System.Windows.Forms.RadioButton()
        Me.optLKDasaPred = New System.Windows.Forms.RadioButton()
        Me.chkImport = New System.Windows.Forms.CheckBox()
        Me.optVimDasaPred = New System.Windows.Forms.RadioButton()
        Me.optAspectsPred = New System.Windows.Forms.RadioButton()
        Me.optNavamsaPred = New System.Windows.Forms.RadioButton()
        Me.optLagneshPred = New System.Windows.Forms.RadioButton()
        Me.optLagnaPred = New System.Windows.Forms.RadioButton()
        Me.optPlanetPred = New System.Windows.Forms.RadioButton()
        Me.optHousePred = New System.Windows.Forms.RadioButton()
        Me.pnlBott = New System.Windows.Forms.Panel()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.pnlTableControls = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblMissingRecords = New System.Windows.Forms.Label()
        Me.lblPIV = New System.Windows.Forms.Label()
        Me.lblPI = New System.Windows.Forms.Label()
        Me.lblLordOf = New System.Windows.Forms.Label()
        Me.cmbLordOf = New System.Windows.Forms.ComboBox()
        Me.lblRasi = New System.Windows.Forms.Label()
        Me.cmbRasi = New System.Windows.Forms.ComboBox()
        Me.lblDL4 = New System.Windows.Forms.Label()
        Me.cmbDL4 = New System.Windows.Forms.ComboBox()
        Me.lblDL3 = New System.Windows.Forms.Label()
        Me.lblDL2 = New System.Windows.Forms.Label()
        Me.lblDL1 = New System.Windows.Forms.Label()
        Me.lblDasaSys = New System.Windows.Forms.Label()
        Me.cmbDL3 = New System.Windows.Forms.ComboBox()
        Me.cmbDL2 = New System.Windows.Forms.ComboBox()
        Me.cmbDL1 = New System.Windows.Forms.ComboBox()
        Me.cmbDasaSys = New System.Windows.Forms.ComboBox()
        Me.lblNavamsa = New System.Windows.Forms.Label()
        Me.lblHouse = New System.Windows.Forms.Label()
        Me.lblPlanet = New System.Windows.Forms.Label()
        Me.lblLagna = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.cmbNavamsa = New System.Windows.Forms.ComboBox()
        Me.cmbHouse = New System.Windows.Forms.ComboBox()
        Me.cmbPlanet = New System.Windows.Forms.ComboBox()
        Me.cmbLagna = New System.Windows.Forms.ComboBox()
        Me.cmdFirst = New System.Windows.Forms.Button()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdLast = New System.Windows.Forms.Button()
        Me.pnlTop1 = New System.Windows.Forms.Panel()
        Me.tbs1 = New System.Windows.Forms.ToolStrip()
        Me.pnlDataGrid = New System.Windows.Forms.Panel()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.spl1 = New System.Windows.Forms.Splitter()
        Me.vs1 = New System.Windows.Forms.PictureBox()
        Me.tabLanguages = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tmrSave = New System.Windows.Forms.Timer(Me.components)
        Me.vs2 = New System.Windows.Forms.PictureBox()
        Me.tbsRight = New System.Windows.Forms.TabControl()
        Me.tabImport = New System.Windows.Forms.TabPage()
        Me.pnlImport = New System.Windows.Forms.Panel()
        Me.dgImport = New System.Windows.Forms.DataGridView()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.tabClients = New System.Windows.Forms.TabPage()
        Me.pnlClients = New System.Windows.Forms.Panel()
        Me.cmdClientHelp = New System.Windows.Forms.Button()
        Me.cmdClientRefresh = New System.Windows.Forms.Button()
        Me.chkClientOnly = New System.Windows.Forms.CheckBox()
        Me.chkStretch = New System.Windows.Forms.CheckBox()
        Me.picClient = New System.Windows.Forms.PictureBox()
        Me.cmbClients = New System.Windows.Forms.ComboBox()
        Me.pnlTables.SuspendLayout()
        Me.pnlBott.SuspendLayout()
        Me.pnlTableControls.SuspendLayout()
        Me.pnlTop1.SuspendLayout()
        Me.pnlDataGrid.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vs1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLanguages.SuspendLayout()
        CType(Me.vs2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbsRight.SuspendLayout()
        Me.tabImport.SuspendLayout()
        Me.pnlImport.SuspendLayout()
        CType(Me.dgImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabClients.SuspendLayout()
        Me.pnlClients.SuspendLayout()
        CType(Me.picClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDefinition
        '
        Me.txtDefinition.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefinition.Location = New System.Drawing.Point(158, 278)
        Me.txtDefinition.Multiline = True
        Me.txtDefinition.Name = "txtDefinition"
        Me.txtDefinition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDefinition.Size = New System.Drawing.Size(176, 149)
        Me.txtDefinition.TabIndex = 11
        '
        'pnlTables
        '
        Me.pnlTables.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlTables.Controls.Add(Me.chkClients)
        Me.pnlTables.Controls.Add(Me.optPanchang)
        Me.pnlTables.Controls.Add(Me.optYoginiDasaPred)
        Me.pnlTables.Controls.Add(Me.optLKDasaPred)
        Me.pnlTables.Controls.Add(Me.chkImport)
        Me.pnlTables.Controls.Add(Me.optVimDasaPred)
        Me.pnlTables.Controls.Add(Me.optAspectsPred)
        Me.pnlTables.Controls.Add(Me.optNavamsaPred)
        Me.pnlTables.Controls.Add(Me.optLagneshPred)
        Me.pnlTables.Controls.Add(Me.optLagnaPred)
        Me.pnlTables.Controls.Add(Me.optPlanetPred)
        Me.pnlTables.Controls.Add(Me.optHousePred)
        Me.pnlTables.Location = New System.Drawing.Point(3, 12)
        Me.pnlTables.Name = "pnlTables"
        Me.pnlTables.Size = New System.Drawing.Size(871, 75)
        Me.pnlTables.TabIndex = 24
        '
        'chkClients
        '
        Me.chkClients.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkClients.AutoEllipsis = True
        Me.chkClients.BackColor = System.Drawing.Color.LightGray
        Me.chkClients.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkClients.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkClients.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClients.Location = New System.Drawing.Point(832, 1)
        Me.chkClients.Name = "chkClients"
        Me.chkClients.Size = New System.Drawing.Size(35, 42)
        Me.chkClients.TabIndex = 50
        Me.chkClients.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkClients.UseVisualStyleBackColor = False
        Me.chkClients.Visible = False
        '
        'optPanchang
        '
        Me.optPanchang.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPanchang.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPanchang.Location = New System.Drawing.Point(689, 0)
        Me.optPanchang.Name = "optPanchang"
        Me.optPanchang.Size = New System.Drawing.Size(90, 50)
        Me.optPanchang.TabIndex = 19
        Me.optPanchang.Text = "Panchang"
        Me.optPanchang.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPanchang.UseVisualStyleBackColor = True
        '
        'optYoginiDasaPred
        '
        Me.optYoginiDasaPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optYoginiDasaPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optYoginiDasaPred.Location = New System.Drawing.Point(547, 0)
        Me.optYoginiDasaPred.Name = "optYoginiDasaPred"
        Me.optYoginiDasaPred.Size = New System.Drawing.Size(92, 50)
        Me.optYoginiDasaPred.TabIndex = 18
        Me.optYoginiDasaPred.Text = "Yogini Dasa"
        Me.optYoginiDasaPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optYoginiDasaPred.UseVisualStyleBackColor = True
        '
        'optLKDasaPred
        '
        Me.optLKDasaPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optLKDasaPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLKDasaPred.Location = New System.Drawing.Point(602, -1)
        Me.optLKDasaPred.Name = "optLKDasaPred"
        Me.optLKDasaPred.Size = New System.Drawing.Size(92, 50)
        Me.optLKDasaPred.TabIndex = 17
        Me.optLKDasaPred.Text = "Lal-Kitab Dasa"
        Me.optLKDasaPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optLKDasaPred.UseVisualStyleBackColor = True
        '
        'chkImport
        '
        Me.chkImport.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkImport.AutoEllipsis = True
        Me.chkImport.BackColor = System.Drawing.Color.LightGray
        Me.chkImport.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkImport.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImport.Location = New System.Drawing.Point(781, 0)
        Me.chkImport.Name = "chkImport"
        Me.chkImport.Size = New System.Drawing.Size(50, 44)
        Me.chkImport.TabIndex = 16
        Me.chkImport.Text = "<<"
        Me.chkImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkImport.UseVisualStyleBackColor = False
        '
        'optVimDasaPred
        '
        Me.optVimDasaPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optVimDasaPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVimDasaPred.Location = New System.Drawing.Point(461, -1)
        Me.optVimDasaPred.Name = "optVimDasaPred"
        Me.optVimDasaPred.Size = New System.Drawing.Size(92, 50)
        Me.optVimDasaPred.TabIndex = 10
        Me.optVimDasaPred.Text = "Dasa Predictions"
        Me.optVimDasaPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optVimDasaPred.UseVisualStyleBackColor = True
        '
        'optAspectsPred
        '
        Me.optAspectsPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optAspectsPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAspectsPred.Location = New System.Drawing.Point(320, 0)
        Me.optAspectsPred.Name = "optAspectsPred"
        Me.optAspectsPred.Size = New System.Drawing.Size(92, 50)
        Me.optAspectsPred.TabIndex = 9
        Me.optAspectsPred.Text = "Aspects , Associations"
        Me.optAspectsPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optAspectsPred.UseVisualStyleBackColor = True
        Me.optAspectsPred.Visible = False
        '
        'optNavamsaPred
        '
        Me.optNavamsaPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optNavamsaPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNavamsaPred.Location = New System.Drawing.Point(397, 0)
        Me.optNavamsaPred.Name = "optNavamsaPred"
        Me.optNavamsaPred.Size = New System.Drawing.Size(92, 50)
        Me.optNavamsaPred.TabIndex = 8
        Me.optNavamsaPred.Text = "Dash Vargiya Charts"
        Me.optNavamsaPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optNavamsaPred.UseVisualStyleBackColor = True
        '
        'optLagneshPred
        '
        Me.optLagneshPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optLagneshPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLagneshPred.Location = New System.Drawing.Point(233, 0)
        Me.optLagneshPred.Name = "optLagneshPred"
        Me.optLagneshPred.Size = New System.Drawing.Size(92, 50)
        Me.optLagneshPred.TabIndex = 7
        Me.optLagneshPred.Text = "Lagnesh and House Lord Predictions"
        Me.optLagneshPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optLagneshPred.UseVisualStyleBackColor = True
        '
        'optLagnaPred
        '
        Me.optLagnaPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optLagnaPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLagnaPred.Location = New System.Drawing.Point(167, -1)
        Me.optLagnaPred.Name = "optLagnaPred"
        Me.optLagnaPred.Size = New System.Drawing.Size(92, 50)
        Me.optLagnaPred.TabIndex = 6
        Me.optLagnaPred.Text = "Lagna Predictions"
        Me.optLagnaPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optLagnaPred.UseVisualStyleBackColor = True
        '
        'optPlanetPred
        '
        Me.optPlanetPred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPlanetPred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlanetPred.Location = New System.Drawing.Point(84, -1)
        Me.optPlanetPred.Name = "optPlanetPred"
        Me.optPlanetPred.Size = New System.Drawing.Size(92, 50)
        Me.optPlanetPred.TabIndex = 5
        Me.optPlanetPred.Text = "Planet Predictions"
        Me.optPlanetPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPlanetPred.UseVisualStyleBackColor = True
        '
        'optHousePred
        '
        Me.optHousePred.Appearance = System.Windows.Forms.Appearance.Button
        Me.optHousePred.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optHousePred.Location = New System.Drawing.Point(0, 0)
        Me.optHousePred.Name = "optHousePred"
        Me.optHousePred.Size = New System.Drawing.Size(92, 50)
        Me.optHousePred.TabIndex = 12
        Me.optHousePred.Text = "House / Rasi"
        Me.optHousePred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optHousePred.UseVisualStyleBackColor = True
        '
        'pnlBott
        '
        Me.pnlBott.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBott.Controls.Add(Me.cmdDelete)
        Me.pnlBott.Controls.Add(Me.cmdClose)
        Me.pnlBott.Controls.Add(Me.cmdSave)
        Me.pnlBott.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBott.Location = New System.Drawing.Point(0, 559)
        Me.pnlBott.Name = "pnlBott"
        Me.pnlBott.Size = New System.Drawing.Size(907, 31)
        Me.pnlBott.TabIndex = 25
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.Coral
        Me.cmdDelete.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(85, 0)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 29)
        Me.cmdDelete.TabIndex = 13
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(169, 1)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 29)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "Clos&e"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.LightBlue
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(3, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 29)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'pnlTableControls
        '
        Me.pnlTableControls.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlTableControls.Controls.Add(Me.LinkLabel1)
        Me.pnlTableControls.Controls.Add(Me.lblMissingRecords)
        Me.pnlTableControls.Controls.Add(Me.lblPIV)
        Me.pnlTableControls.Controls.Add(Me.lblPI)
        Me.pnlTableControls.Controls.Add(Me.lblLordOf)
        Me.pnlTableControls.Controls.Add(Me.cmbLordOf)
        Me.pnlTableControls.Controls.Add(Me.lblRasi)
        Me.pnlTableControls.Controls.Add(Me.cmbRasi)
        Me.pnlTableControls.Controls.Add(Me.lblDL4)
        Me.pnlTableControls.Controls.Add(Me.cmbDL4)
        Me.pnlTableControls.Controls.Add(Me.lblDL3)
        Me.pnlTableControls.Controls.Add(Me.lblDL2)
        Me.pnlTableControls.Controls.Add(Me.lblDL1)
        Me.pnlTableControls.Controls.Add(Me.lblDasaSys)
        Me.pnlTableControls.Controls.Add(Me.cmbDL3)
        Me.pnlTableControls.Controls.Add(Me.cmbDL2)
        Me.pnlTableControls.Controls.Add(Me.cmbDL1)
        Me.pnlTableControls.Controls.Add(Me.cmbDasaSys)
        Me.pnlTableControls.Controls.Add(Me.lblNavamsa)
        Me.pnlTableControls.Controls.Add(Me.lblHouse)
        Me.pnlTableControls.Controls.Add(Me.lblPlanet)
        Me.pnlTableControls.Controls.Add(Me.lblLagna)
        Me.pnlTableControls.Controls.Add(Me.lblID)
        Me.pnlTableControls.Controls.Add(Me.cmbNavamsa)
        Me.pnlTableControls.Controls.Add(Me.cmbHouse)
        Me.pnlTableControls.Controls.Add(Me.cmbPlanet)
        Me.pnlTableControls.Controls.Add(Me.cmbLagna)
        Me.pnlTableControls.Controls.Add(Me.cmdFirst)
        Me.pnlTableControls.Controls.Add(Me.cmdPrev)
        Me.pnlTableControls.Controls.Add(Me.cmdNext)
        Me.pnlTableControls.Controls.Add(Me.cmdLast)
        Me.pnlTableControls.Location = New System.Drawing.Point(142, 120)
        Me.pnlTableControls.Name = "pnlTableControls"
        Me.pnlTableControls.Size = New System.Drawing.Size(728, 148)
        Me.pnlTableControls.TabIndex = 26
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(500, 124)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 48
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'lblMissingRecords
        '
        Me.lblMissingRecords.AutoSize = True
        Me.lblMissingRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissingRecords.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblMissingRecords.Location = New System.Drawing.Point(224, 124)
        Me.lblMissingRecords.Name = "lblMissingRecords"
        Me.lblMissingRecords.Size = New System.Drawing.Size(234, 17)
        Me.lblMissingRecords.TabIndex = 47
        Me.lblMissingRecords.Text = "Insert Missing records in this table..."
        Me.lblMissingRecords.Visible = False
        '
        'lblPIV
        '
        Me.lblPIV.AutoSize = True
        Me.lblPIV.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPIV.Location = New System.Drawing.Point(129, 124)
        Me.lblPIV.Name = "lblPIV"
        Me.lblPIV.Size = New System.Drawing.Size(78, 18)
        Me.lblPIV.TabIndex = 46
        Me.lblPIV.Text = "Item  &Value"
        '
        'lblPI
        '
        Me.lblPI.AutoSize = True
        Me.lblPI.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPI.Location = New System.Drawing.Point(4, 124)
        Me.lblPI.Name = "lblPI"
        Me.lblPI.Size = New System.Drawing.Size(99, 18)
        Me.lblPI.TabIndex = 45
        Me.lblPI.Text = "&Panchang Item"
        '
        'lblLordOf
        '
        Me.lblLordOf.AutoSize = True
        Me.lblLordOf.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordOf.Location = New System.Drawing.Point(185, 4)
        Me.lblLordOf.Name = "lblLordOf"
        Me.lblLordOf.Size = New System.Drawing.Size(58, 18)
        Me.lblLordOf.TabIndex = 44
        Me.lblLordOf.Text = "Lord of :"
        '
        'cmbLordOf
        '
        Me.cmbLordOf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLordOf.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLordOf.FormattingEnabled = True
        Me.cmbLordOf.Location = New System.Drawing.Point(186, 24)
        Me.cmbLordOf.Name = "cmbLordOf"
        Me.cmbLordOf.Size = New System.Drawing.Size(90, 26)
        Me.cmbLordOf.TabIndex = 43
        '
        'lblRasi
        '
        Me.lblRasi.AutoSize = True
        Me.lblRasi.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRasi.Location = New System.Drawing.Point(467, 4)
        Me.lblRasi.Name = "lblRasi"
        Me.lblRasi.Size = New System.Drawing.Size(33, 18)
        Me.lblRasi.TabIndex = 42
        Me.lblRasi.Text = "&Rasi"
        '
        'cmbRasi
        '
        Me.cmbRasi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRasi.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRasi.FormattingEnabled = True
        Me.cmbRasi.Location = New System.Drawing.Point(469, 24)
        Me.cmbRasi.Name = "cmbRasi"
        Me.cmbRasi.Size = New System.Drawing.Size(90, 26)
        Me.cmbRasi.TabIndex = 41
        '
        'lblDL4
        '
        Me.lblDL4.AutoSize = True
        Me.lblDL4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDL4.Location = New System.Drawing.Point(507, 58)
        Me.lblDL4.Name = "lblDL4"
        Me.lblDL4.Size = New System.Drawing.Size(120, 18)
        Me.lblDL4.TabIndex = 40
        Me.lblDL4.Text = "Level-4 / Sukshma"
        Me.lblDL4.Visible = False
        '
        'cmbDL4
        '
        Me.cmbDL4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDL4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDL4.FormattingEnabled = True
        Me.cmbDL4.Location = New System.Drawing.Point(509, 78)
        Me.cmbDL4.Name = "cmbDL4"
        Me.cmbDL4.Size = New System.Drawing.Size(121, 26)
        Me.cmbDL4.TabIndex = 39
        Me.cmbDL4.Visible = False
        '
        'lblDL3
        '
        Me.lblDL3.AutoSize = True
        Me.lblDL3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDL3.Location = New System.Drawing.Point(382, 59)
        Me.lblDL3.Name = "lblDL3"
        Me.lblDL3.Size = New System.Drawing.Size(93, 18)
        Me.lblDL3.TabIndex = 38
        Me.lblDL3.Text = "Level-3 / Prati"
        Me.lblDL3.Visible = False
        '
        'lblDL2
        '
        Me.lblDL2.AutoSize = True
        Me.lblDL2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDL2.Location = New System.Drawing.Point(256, 59)
        Me.lblDL2.Name = "lblDL2"
        Me.lblDL2.Size = New System.Drawing.Size(99, 18)
        Me.lblDL2.TabIndex = 37
        Me.lblDL2.Text = "Level-2 / Antar"
        '
        'lblDL1
        '
        Me.lblDL1.AutoSize = True
        Me.lblDL1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDL1.Location = New System.Drawing.Point(131, 59)
        Me.lblDL1.Name = "lblDL1"
        Me.lblDL1.Size = New System.Drawing.Size(99, 18)
        Me.lblDL1.TabIndex = 36
        Me.lblDL1.Text = "Level-1 / Maha"
        '
        'lblDasaSys
        '
        Me.lblDasaSys.AutoSize = True
        Me.lblDasaSys.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDasaSys.Location = New System.Drawing.Point(5, 59)
        Me.lblDasaSys.Name = "lblDasaSys"
        Me.lblDasaSys.Size = New System.Drawing.Size(53, 18)
        Me.lblDasaSys.TabIndex = 35
        Me.lblDasaSys.Text = "System"
        Me.lblDasaSys.Visible = False
        '
        'cmbDL3
        '
        Me.cmbDL3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDL3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDL3.FormattingEnabled = True
        Me.cmbDL3.Location = New System.Drawing.Point(384, 79)
        Me.cmbDL3.Name = "cmbDL3"
        Me.cmbDL3.Size = New System.Drawing.Size(121, 26)
        Me.cmbDL3.TabIndex = 34
        Me.cmbDL3.Visible = False
        '
        'cmbDL2
        '
        Me.cmbDL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDL2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDL2.FormattingEnabled = True
        Me.cmbDL2.Location = New System.Drawing.Point(257, 79)
        Me.cmbDL2.Name = "cmbDL2"
        Me.cmbDL2.Size = New System.Drawing.Size(121, 26)
        Me.cmbDL2.TabIndex = 33
        '
        'cmbDL1
        '
        Me.cmbDL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDL1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDL1.FormattingEnabled = True
        Me.cmbDL1.Location = New System.Drawing.Point(132, 79)
        Me.cmbDL1.Name = "cmbDL1"
        Me.cmbDL1.Size = New System.Drawing.Size(119, 26)
        Me.cmbDL1.TabIndex = 32
        '
        'cmbDasaSys
        '
        Me.cmbDasaSys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDasaSys.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDasaSys.FormattingEnabled = True
        Me.cmbDasaSys.Location = New System.Drawing.Point(5, 79)
        Me.cmbDasaSys.Name = "cmbDasaSys"
        Me.cmbDasaSys.Size = New System.Drawing.Size(121, 26)
        Me.cmbDasaSys.TabIndex = 31
        Me.cmbDasaSys.Visible = False
        '
        'lblNavamsa
        '
        Me.lblNavamsa.AutoSize = True
        Me.lblNavamsa.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNavamsa.Location = New System.Drawing.Point(278, 4)
        Me.lblNavamsa.Name = "lblNavamsa"
        Me.lblNavamsa.Size = New System.Drawing.Size(64, 18)
        Me.lblNavamsa.TabIndex = 30
        Me.lblNavamsa.Text = "&Navamsa"
        '
        'lblHouse
        '
        Me.lblHouse.AutoSize = True
        Me.lblHouse.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHouse.Location = New System.Drawing.Point(372, 4)
        Me.lblHouse.Name = "lblHouse"
        Me.lblHouse.Size = New System.Drawing.Size(47, 18)
        Me.lblHouse.TabIndex = 29
        Me.lblHouse.Text = "&House"
        '
        'lblPlanet
        '
        Me.lblPlanet.AutoSize = True
        Me.lblPlanet.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanet.Location = New System.Drawing.Point(4, 4)
        Me.lblPlanet.Name = "lblPlanet"
        Me.lblPlanet.Size = New System.Drawing.Size(48, 18)
        Me.lblPlanet.TabIndex = 28
        Me.lblPlanet.Text = "&Planet"
        '
        'lblLagna
        '
        Me.lblLagna.AutoSize = True
        Me.lblLagna.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLagna.Location = New System.Drawing.Point(98, 4)
        Me.lblLagna.Name = "lblLagna"
        Me.lblLagna.Size = New System.Drawing.Size(43, 18)
        Me.lblLagna.TabIndex = 27
        Me.lblLagna.Text = "&Lagna"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(532, 8)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(39, 13)
        Me.lblID.TabIndex = 26
        Me.lblID.Text = "Label1"
        Me.lblID.Visible = False
        '
        'cmbNavamsa
        '
        Me.cmbNavamsa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNavamsa.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNavamsa.FormattingEnabled = True
        Me.cmbNavamsa.Location = New System.Drawing.Point(280, 24)
        Me.cmbNavamsa.Name = "cmbNavamsa"
        Me.cmbNavamsa.Size = New System.Drawing.Size(90, 26)
        Me.cmbNavamsa.TabIndex = 25
        '
        'cmbHouse
        '
        Me.cmbHouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHouse.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHouse.FormattingEnabled = True
        Me.cmbHouse.Location = New System.Drawing.Point(373, 24)
        Me.cmbHouse.Name = "cmbHouse"
        Me.cmbHouse.Size = New System.Drawing.Size(90, 26)
        Me.cmbHouse.TabIndex = 24
        '
        'cmbPlanet
        '
        Me.cmbPlanet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlanet.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlanet.FormattingEnabled = True
        Me.cmbPlanet.Location = New System.Drawing.Point(5, 24)
        Me.cmbPlanet.Name = "cmbPlanet"
        Me.cmbPlanet.Size = New System.Drawing.Size(90, 26)
        Me.cmbPlanet.TabIndex = 23
        '
        'cmbLagna
        '
        Me.cmbLagna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLagna.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLagna.FormattingEnabled = True
        Me.cmbLagna.Location = New System.Drawing.Point(101, 24)
        Me.cmbLagna.Name = "cmbLagna"
        Me.cmbLagna.Size = New System.Drawing.Size(90, 26)
        Me.cmbLagna.TabIndex = 22
        '
        'cmdFirst
        '
        Me.cmdFirst.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdFirst.Location = New System.Drawing.Point(568, 0)
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(40, 148)
        Me.cmdFirst.TabIndex = 18
        Me.cmdFirst.Text = "First"
        Me.cmdFirst.UseVisualStyleBackColor = True
        Me.cmdFirst.Visible = False
        '
        'cmdPrev
        '
        Me.cmdPrev.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdPrev.Location = New System.Drawing.Point(608, 0)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(40, 148)
        Me.cmdPrev.TabIndex = 19
        Me.cmdPrev.Text = "Prev"
        Me.cmdPrev.UseVisualStyleBackColor = True
        Me.cmdPrev.Visible = False
        '
        'cmdNext
        '
        Me.cmdNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdNext.Location = New System.Drawing.Point(648, 0)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(40, 148)
        Me.cmdNext.TabIndex = 20
        Me.cmdNext.Text = "Next"
        Me.cmdNext.UseVisualStyleBackColor = True
        Me.cmdNext.Visible = False
        '
        'cmdLast
        '
        Me.cmdLast.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdLast.Location = New System.Drawing.Point(688, 0)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(40, 148)
        Me.cmdLast.TabIndex = 21
        Me.cmdLast.Text = "Last"
        Me.cmdLast.UseVisualStyleBackColor = True
        Me.cmdLast.Visible = False
        '
        'pnlTop1
        '
        Me.pnlTop1.Controls.Add(Me.tbs1)
        Me.pnlTop1.Location = New System.Drawing.Point(335, 62)
        Me.pnlTop1.Name = "pnlTop1"
        Me.pnlTop1.Size = New System.Drawing.Size(388, 24)
        Me.pnlTop1.TabIndex = 27
        '
        'tbs1
        '
        Me.tbs1.BackColor = System.Drawing.Color.RosyBrown
        Me.tbs1.Dock = System.Windows.Forms.DockStyle.None
        Me.tbs1.Location = New System.Drawing.Point(101, 0)
        Me.tbs1.Name = "tbs1"
        Me.tbs1.Size = New System.Drawing.Size(111, 25)
        Me.tbs1.TabIndex = 7
        Me.tbs1.Text = "ToolStrip1"
        '
        'pnlDataGrid
        '
        Me.pnlDataGrid.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlDataGrid.Controls.Add(Me.dg1)
        Me.pnlDataGrid.Location = New System.Drawing.Point(4, 244)
        Me.pnlDataGrid.Name = "pnlDataGrid"
        Me.pnlDataGrid.Size = New System.Drawing.Size(132, 114)
        Me.pnlDataGrid.TabIndex = 28
        '
        'dg1
        '
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(18, 25)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(89, 52)
        Me.dg1.TabIndex = 0
        '
        'spl1
        '
        Me.spl1.BackColor = System.Drawing.Color.ForestGreen
        Me.spl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.spl1.Location = New System.Drawing.Point(0, 0)
        Me.spl1.Name = "spl1"
        Me.spl1.Size = New System.Drawing.Size(907, 10)
        Me.spl1.TabIndex = 29
        Me.spl1.TabStop = False
        '
        'vs1
        '
        Me.vs1.BackColor = System.Drawing.Color.Firebrick
        Me.vs1.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.vs1.Location = New System.Drawing.Point(130, 46)
        Me.vs1.Name = "vs1"
        Me.vs1.Size = New System.Drawing.Size(10, 448)
        Me.vs1.TabIndex = 31
        Me.vs1.TabStop = False
        '
        'tabLanguages
        '
        Me.tabLanguages.Controls.Add(Me.TabPage1)
        Me.tabLanguages.Controls.Add(Me.TabPage2)
        Me.tabLanguages.Location = New System.Drawing.Point(3, 497)
        Me.tabLanguages.Name = "tabLanguages"
        Me.tabLanguages.SelectedIndex = 0
        Me.tabLanguages.Size = New System.Drawing.Size(68, 56)
        Me.tabLanguages.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(60, 30)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(60, 30)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tmrSave
        '
        Me.tmrSave.Interval = 1000
        '
        'vs2
        '
        Me.vs2.BackColor = System.Drawing.Color.Firebrick
        Me.vs2.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.vs2.Location = New System.Drawing.Point(660, 46)
        Me.vs2.Name = "vs2"
        Me.vs2.Size = New System.Drawing.Size(10, 448)
        Me.vs2.TabIndex = 33
        Me.vs2.TabStop = False
        '
        'tbsRight
        '
        Me.tbsRight.Controls.Add(Me.tabImport)
        Me.tbsRight.Controls.Add(Me.tabClients)
        Me.tbsRight.Location = New System.Drawing.Point(688, 278)
        Me.tbsRight.Name = "tbsRight"
        Me.tbsRight.SelectedIndex = 0
        Me.tbsRight.Size = New System.Drawing.Size(207, 186)
        Me.tbsRight.TabIndex = 35
        '
        'tabImport
        '
        Me.tabImport.Controls.Add(Me.pnlImport)
        Me.tabImport.Location = New System.Drawing.Point(4, 22)
        Me.tabImport.Name = "tabImport"
        Me.tabImport.Padding = New System.Windows.Forms.Padding(3)
        Me.tabImport.Size = New System.Drawing.Size(199, 160)
        Me.tabImport.TabIndex = 0
        Me.tabImport.Text = "Import"
        Me.tabImport.UseVisualStyleBackColor = True
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlImport.Controls.Add(Me.dgImport)
        Me.pnlImport.Controls.Add(Me.lblWait)
        Me.pnlImport.Location = New System.Drawing.Point(6, 9)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(132, 114)
        Me.pnlImport.TabIndex = 36
        '
        'dgImport
        '
        Me.dgImport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgImport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgImport.Location = New System.Drawing.Point(18, 4)
        Me.dgImport.Name = "dgImport"
        Me.dgImport.Size = New System.Drawing.Size(89, 52)
        Me.dgImport.TabIndex = 0
        '
        'lblWait
        '
        Me.lblWait.BackColor = System.Drawing.Color.Transparent
        Me.lblWait.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.Location = New System.Drawing.Point(8, 81)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(119, 28)
        Me.lblWait.TabIndex = 1
        Me.lblWait.Text = "Fetching Suggestions, please wait ..."
        Me.lblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabClients
        '
        Me.tabClients.Controls.Add(Me.pnlClients)
        Me.tabClients.Location = New System.Drawing.Point(4, 22)
        Me.tabClients.Name = "tabClients"
        Me.tabClients.Padding = New System.Windows.Forms.Padding(3)
        Me.tabClients.Size = New System.Drawing.Size(199, 160)
        Me.tabClients.TabIndex = 1
        Me.tabClients.Text = "Clients"
        Me.tabClients.UseVisualStyleBackColor = True
        '
        'pnlClients
        '
        Me.pnlClients.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlClients.Controls.Add(Me.cmdClientHelp)
        Me.pnlClients.Controls.Add(Me.cmdClientRefresh)
        Me.pnlClients.Controls.Add(Me.chkClientOnly)
        Me.pnlClients.Controls.Add(Me.chkStretch)
        Me.pnlClients.Controls.Add(Me.picClient)
        Me.pnlClients.Controls.Add(Me.cmbClients)
        Me.pnlClients.Location = New System.Drawing.Point(6, 6)
        Me.pnlClients.Name = "pnlClients"
        Me.pnlClients.Size = New System.Drawing.Size(172, 257)
        Me.pnlClients.TabIndex = 36
        '
        'cmdClientHelp
        '
        Me.cmdClientHelp.Image = CType(resources.GetObject("cmdClientHelp.Image"), System.Drawing.Image)
        Me.cmdClientHelp.Location = New System.Drawing.Point(137, 100)
        Me.cmdClientHelp.Name = "cmdClientHelp"
        Me.cmdClientHelp.Size = New System.Drawing.Size(33, 31)
        Me.cmdClientHelp.TabIndex = 38
        Me.cmdClientHelp.UseVisualStyleBackColor = True
        '
        'cmdClientRefresh
        '
        Me.cmdClientRefresh.Image = CType(resources.GetObject("cmdClientRefresh.Image"), System.Drawing.Image)
        Me.cmdClientRefresh.Location = New System.Drawing.Point(137, -1)
        Me.cmdClientRefresh.Name = "cmdClientRefresh"
        Me.cmdClientRefresh.Size = New System.Drawing.Size(33, 31)
        Me.cmdClientRefresh.TabIndex = 37
        Me.cmdClientRefresh.UseVisualStyleBackColor = True
        '
        'chkClientOnly
        '
        Me.chkClientOnly.AutoSize = True
        Me.chkClientOnly.Location = New System.Drawing.Point(10, 137)
        Me.chkClientOnly.Name = "chkClientOnly"
        Me.chkClientOnly.Size = New System.Drawing.Size(141, 17)
        Me.chkClientOnly.TabIndex = 35
        Me.chkClientOnly.Text = "Show only client records"
        Me.chkClientOnly.UseVisualStyleBackColor = True
        '
        'chkStretch
        '
        Me.chkStretch.AutoSize = True
        Me.chkStretch.Location = New System.Drawing.Point(10, 112)
        Me.chkStretch.Name = "chkStretch"
        Me.chkStretch.Size = New System.Drawing.Size(83, 17)
        Me.chkStretch.TabIndex = 34
        Me.chkStretch.Text = "Stretch to fit"
        Me.chkStretch.UseVisualStyleBackColor = True
        '
        'picClient
        '
        Me.picClient.BackColor = System.Drawing.Color.Black
        Me.picClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picClient.Location = New System.Drawing.Point(6, 35)
        Me.picClient.Name = "picClient"
        Me.picClient.Size = New System.Drawing.Size(118, 67)
        Me.picClient.TabIndex = 33
        Me.picClient.TabStop = False
        '
        'cmbClients
        '
        Me.cmbClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClients.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClients.FormattingEnabled = True
        Me.cmbClients.Location = New System.Drawing.Point(3, 3)
        Me.cmbClients.Name = "cmbClients"
        Me.cmbClients.Size = New System.Drawing.Size(121, 26)
        Me.cmbClients.TabIndex = 32
        '
        'frmPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(907, 590)
        Me.Controls.Add(Me.tbsRight)
        Me.Controls.Add(Me.vs2)
        Me.Controls.Add(Me.tabLanguages)
        Me.Controls.Add(Me.vs1)
        Me.Controls.Add(Me.spl1)
        Me.Controls.Add(Me.pnlTables)
        Me.Controls.Add(Me.pnlDataGrid)
        Me.Controls.Add(Me.pnlTop1)
        Me.Controls.Add(Me.pnlTableControls)
        Me.Controls.Add(Me.pnlBott)
        Me.Controls.Add(Me.txtDefinition)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPP"
        Me.Text = "Untitled"
        Me.pnlTables.ResumeLayout(False)
        Me.pnlBott.ResumeLayout(False)
        Me.pnlTableControls.ResumeLayout(False)
        Me.pnlTableControls.PerformLayout()
        Me.pnlTop1.ResumeLayout(False)
        Me.pnlTop1.PerformLayout()
        Me.pnlDataGrid.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vs1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLanguages.ResumeLayout(False)
        CType(Me.vs2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbsRight.ResumeLayout(False)
        Me.tabImport.ResumeLayout(False)
        Me.pnlImport.ResumeLayout(False)
        CType(Me.dgImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabClients.ResumeLayout(False)
        Me.pnlClients.ResumeLayout(False)
        Me.pnlClients.PerformLayout()
        CType(Me.picClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
