Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KodierenToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AlleKodierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.XMLKodierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.AnExtraOrtKodierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DekodierenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AlleDekodierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.NurXMLLesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinzelneXMLLesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.VonExtraOrtDekodierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopieDesObjektesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ObjektLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FrachtIDsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ÜberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocoTool = New System.Windows.Forms.Label
        Me.ObjData = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Objekte = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Kode = New System.Windows.Forms.ToolStripStatusLabel
        Me.pb = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cc = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.rackrail = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.ID = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Ab = New System.Windows.Forms.TextBox
        Me.Zuverlässigkeit = New System.Windows.Forms.TextBox
        Me.Bis = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Rackspeed = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Geschwindigkeit = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Gewicht = New System.Windows.Forms.TextBox
        Me.PS = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.Runcostfact = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Runcostind = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Costfact = New System.Windows.Forms.TextBox
        Me.Costind = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.ListView7 = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IDÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MengeÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Tilt = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.degree = New System.Windows.Forms.TextBox
        Me.AD = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.spirs = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Spir = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Anir = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Anim = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Label21 = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KodierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.KodiereAnExtraOrtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KodierenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.AnExtraOrtKodierenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.fod = New System.Windows.Forms.FolderBrowserDialog
        Me.ListView5 = New System.Windows.Forms.ListView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ListView6 = New System.Windows.Forms.ListView
        Me.Label24 = New System.Windows.Forms.Label
        Me.LID = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BearbeitenToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(963, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KodierenToolStripMenuItem2, Me.DekodierenToolStripMenuItem1, Me.ToolStripMenuItem3, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'KodierenToolStripMenuItem2
        '
        Me.KodierenToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleKodierenToolStripMenuItem, Me.ToolStripMenuItem2, Me.XMLKodierenToolStripMenuItem, Me.ToolStripMenuItem6, Me.AnExtraOrtKodierenToolStripMenuItem})
        Me.KodierenToolStripMenuItem2.Name = "KodierenToolStripMenuItem2"
        Me.KodierenToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.KodierenToolStripMenuItem2.Text = "Kodieren"
        '
        'AlleKodierenToolStripMenuItem
        '
        Me.AlleKodierenToolStripMenuItem.Name = "AlleKodierenToolStripMenuItem"
        Me.AlleKodierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.AlleKodierenToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AlleKodierenToolStripMenuItem.Text = "Alle kodieren"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(232, 6)
        '
        'XMLKodierenToolStripMenuItem
        '
        Me.XMLKodierenToolStripMenuItem.Name = "XMLKodierenToolStripMenuItem"
        Me.XMLKodierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.XMLKodierenToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.XMLKodierenToolStripMenuItem.Text = "Einzelne XML kodieren"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(232, 6)
        '
        'AnExtraOrtKodierenToolStripMenuItem
        '
        Me.AnExtraOrtKodierenToolStripMenuItem.Name = "AnExtraOrtKodierenToolStripMenuItem"
        Me.AnExtraOrtKodierenToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AnExtraOrtKodierenToolStripMenuItem.Text = "An extra Ort kodieren"
        '
        'DekodierenToolStripMenuItem1
        '
        Me.DekodierenToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleDekodierenToolStripMenuItem, Me.ToolStripMenuItem4, Me.NurXMLLesenToolStripMenuItem, Me.EinzelneXMLLesenToolStripMenuItem, Me.ToolStripMenuItem5, Me.VonExtraOrtDekodierenToolStripMenuItem})
        Me.DekodierenToolStripMenuItem1.Name = "DekodierenToolStripMenuItem1"
        Me.DekodierenToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.DekodierenToolStripMenuItem1.Text = "Dekodieren"
        '
        'AlleDekodierenToolStripMenuItem
        '
        Me.AlleDekodierenToolStripMenuItem.Name = "AlleDekodierenToolStripMenuItem"
        Me.AlleDekodierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AlleDekodierenToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.AlleDekodierenToolStripMenuItem.Text = "Alle dekodieren"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(213, 6)
        '
        'NurXMLLesenToolStripMenuItem
        '
        Me.NurXMLLesenToolStripMenuItem.Name = "NurXMLLesenToolStripMenuItem"
        Me.NurXMLLesenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.NurXMLLesenToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.NurXMLLesenToolStripMenuItem.Text = "Nur XML lesen"
        '
        'EinzelneXMLLesenToolStripMenuItem
        '
        Me.EinzelneXMLLesenToolStripMenuItem.Name = "EinzelneXMLLesenToolStripMenuItem"
        Me.EinzelneXMLLesenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.EinzelneXMLLesenToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.EinzelneXMLLesenToolStripMenuItem.Text = "Einzelne XML lesen"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(213, 6)
        '
        'VonExtraOrtDekodierenToolStripMenuItem
        '
        Me.VonExtraOrtDekodierenToolStripMenuItem.Name = "VonExtraOrtDekodierenToolStripMenuItem"
        Me.VonExtraOrtDekodierenToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.VonExtraOrtDekodierenToolStripMenuItem.Text = "Von extra Ort dekodieren"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KopieDesObjektesToolStripMenuItem, Me.ToolStripMenuItem1, Me.ObjektLöschenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'KopieDesObjektesToolStripMenuItem
        '
        Me.KopieDesObjektesToolStripMenuItem.Name = "KopieDesObjektesToolStripMenuItem"
        Me.KopieDesObjektesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.KopieDesObjektesToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.KopieDesObjektesToolStripMenuItem.Text = "Kopie des Objektes"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(215, 6)
        '
        'ObjektLöschenToolStripMenuItem
        '
        Me.ObjektLöschenToolStripMenuItem.Name = "ObjektLöschenToolStripMenuItem"
        Me.ObjektLöschenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ObjektLöschenToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ObjektLöschenToolStripMenuItem.Text = "Objekt löschen"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EinstellungenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FrachtIDsToolStripMenuItem, Me.ToolStripMenuItem9, Me.ÜberToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Hilfe"
        '
        'FrachtIDsToolStripMenuItem
        '
        Me.FrachtIDsToolStripMenuItem.Name = "FrachtIDsToolStripMenuItem"
        Me.FrachtIDsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.FrachtIDsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.FrachtIDsToolStripMenuItem.Text = "Übersicht FrachtID's"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(195, 6)
        '
        'ÜberToolStripMenuItem
        '
        Me.ÜberToolStripMenuItem.Name = "ÜberToolStripMenuItem"
        Me.ÜberToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ÜberToolStripMenuItem.Text = "Über"
        '
        'LocoTool
        '
        Me.LocoTool.AutoSize = True
        Me.LocoTool.Location = New System.Drawing.Point(49, 533)
        Me.LocoTool.Name = "LocoTool"
        Me.LocoTool.Size = New System.Drawing.Size(39, 13)
        Me.LocoTool.TabIndex = 1
        Me.LocoTool.Text = "Label1"
        '
        'ObjData
        '
        Me.ObjData.AutoSize = True
        Me.ObjData.Location = New System.Drawing.Point(294, 533)
        Me.ObjData.Name = "ObjData"
        Me.ObjData.Size = New System.Drawing.Size(39, 13)
        Me.ObjData.TabIndex = 2
        Me.ObjData.Text = "Label1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.Objekte, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.Kode, Me.pb, Me.ToolStripSplitButton1, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.LID})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 630)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(963, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(51, 19)
        Me.ToolStripStatusLabel1.Text = "Objekte:"
        '
        'Objekte
        '
        Me.Objekte.Name = "Objekte"
        Me.Objekte.Size = New System.Drawing.Size(13, 19)
        Me.Objekte.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Enabled = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 19)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(61, 19)
        Me.ToolStripStatusLabel3.Text = "Dekodiert:"
        '
        'Kode
        '
        Me.Kode.Name = "Kode"
        Me.Kode.Size = New System.Drawing.Size(13, 19)
        Me.Kode.Text = "0"
        '
        'pb
        '
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(100, 18)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Enabled = False
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(10, 19)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(81, 20)
        Me.ToolStripSplitButton1.Text = "Abbrechen"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(941, 595)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(933, 569)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Editieren"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.TabControl2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Location = New System.Drawing.Point(449, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(478, 558)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Eigenschaften"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(19, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Objektvorschau"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Blue
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(22, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(435, 187)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Location = New System.Drawing.Point(22, 234)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(435, 277)
        Me.TabControl2.TabIndex = 20
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cc)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.rackrail)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.ID)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Ab)
        Me.TabPage3.Controls.Add(Me.Zuverlässigkeit)
        Me.TabPage3.Controls.Add(Me.Bis)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(427, 251)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Allgemein"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cc
        '
        Me.cc.Location = New System.Drawing.Point(211, 150)
        Me.cc.Name = "cc"
        Me.cc.Size = New System.Drawing.Size(193, 20)
        Me.cc.TabIndex = 21
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 153)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(118, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Kann Kuppeln [0/1]"
        '
        'rackrail
        '
        Me.rackrail.Location = New System.Drawing.Point(211, 124)
        Me.rackrail.Name = "rackrail"
        Me.rackrail.Size = New System.Drawing.Size(193, 20)
        Me.rackrail.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Rackrail [0/1]"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(340, 72)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 20)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Immer"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Erhältlich bis"
        '
        'ID
        '
        Me.ID.BackColor = System.Drawing.Color.White
        Me.ID.Location = New System.Drawing.Point(211, 20)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(193, 20)
        Me.ID.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Erhältlich ab"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Name"
        '
        'Ab
        '
        Me.Ab.Location = New System.Drawing.Point(211, 46)
        Me.Ab.Name = "Ab"
        Me.Ab.Size = New System.Drawing.Size(193, 20)
        Me.Ab.TabIndex = 10
        '
        'Zuverlässigkeit
        '
        Me.Zuverlässigkeit.Location = New System.Drawing.Point(211, 98)
        Me.Zuverlässigkeit.Name = "Zuverlässigkeit"
        Me.Zuverlässigkeit.Size = New System.Drawing.Size(193, 20)
        Me.Zuverlässigkeit.TabIndex = 8
        '
        'Bis
        '
        Me.Bis.Location = New System.Drawing.Point(211, 72)
        Me.Bis.Name = "Bis"
        Me.Bis.Size = New System.Drawing.Size(123, 20)
        Me.Bis.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Zuverlässigkeit [%]"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Rackspeed)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.Geschwindigkeit)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.Gewicht)
        Me.TabPage5.Controls.Add(Me.PS)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(427, 251)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Leistung"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Rackspeed
        '
        Me.Rackspeed.Location = New System.Drawing.Point(211, 46)
        Me.Rackspeed.Name = "Rackspeed"
        Me.Rackspeed.Size = New System.Drawing.Size(193, 20)
        Me.Rackspeed.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Rackspeed"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Geschwindigkeit [Mph]"
        '
        'Geschwindigkeit
        '
        Me.Geschwindigkeit.Location = New System.Drawing.Point(211, 20)
        Me.Geschwindigkeit.Name = "Geschwindigkeit"
        Me.Geschwindigkeit.Size = New System.Drawing.Size(193, 20)
        Me.Geschwindigkeit.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Stärke [Ohp]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Gewicht [t]"
        '
        'Gewicht
        '
        Me.Gewicht.Location = New System.Drawing.Point(211, 98)
        Me.Gewicht.Name = "Gewicht"
        Me.Gewicht.Size = New System.Drawing.Size(193, 20)
        Me.Gewicht.TabIndex = 6
        '
        'PS
        '
        Me.PS.Location = New System.Drawing.Point(211, 72)
        Me.PS.Name = "PS"
        Me.PS.Size = New System.Drawing.Size(193, 20)
        Me.PS.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Runcostfact)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Runcostind)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.Costfact)
        Me.TabPage4.Controls.Add(Me.Costind)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(427, 251)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Kosten"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Runcostfact"
        '
        'Runcostfact
        '
        Me.Runcostfact.Location = New System.Drawing.Point(211, 98)
        Me.Runcostfact.Name = "Runcostfact"
        Me.Runcostfact.Size = New System.Drawing.Size(193, 20)
        Me.Runcostfact.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Runcostind"
        '
        'Runcostind
        '
        Me.Runcostind.Location = New System.Drawing.Point(211, 72)
        Me.Runcostind.Name = "Runcostind"
        Me.Runcostind.Size = New System.Drawing.Size(193, 20)
        Me.Runcostind.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Costind"
        '
        'Costfact
        '
        Me.Costfact.Location = New System.Drawing.Point(211, 46)
        Me.Costfact.Name = "Costfact"
        Me.Costfact.Size = New System.Drawing.Size(193, 20)
        Me.Costfact.TabIndex = 19
        '
        'Costind
        '
        Me.Costind.Location = New System.Drawing.Point(211, 20)
        Me.Costind.Name = "Costind"
        Me.Costind.Size = New System.Drawing.Size(193, 20)
        Me.Costind.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Costfact"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.ListView7)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(427, 251)
        Me.TabPage10.TabIndex = 4
        Me.TabPage10.Text = "Fracht"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'ListView7
        '
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.ListView7.ContextMenuStrip = Me.ContextMenuStrip3
        Me.ListView7.FullRowSelect = True
        Me.ListView7.GridLines = True
        Me.ListView7.Location = New System.Drawing.Point(3, 3)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(421, 245)
        Me.ListView7.TabIndex = 0
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Fracht ID"
        Me.ColumnHeader12.Width = 99
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Beschreibung"
        Me.ColumnHeader13.Width = 248
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Frachtslot"
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Menge"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IDÄndernToolStripMenuItem, Me.MengeÄndernToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(152, 48)
        '
        'IDÄndernToolStripMenuItem
        '
        Me.IDÄndernToolStripMenuItem.Name = "IDÄndernToolStripMenuItem"
        Me.IDÄndernToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.IDÄndernToolStripMenuItem.Text = "ID ändern"
        '
        'MengeÄndernToolStripMenuItem
        '
        Me.MengeÄndernToolStripMenuItem.Name = "MengeÄndernToolStripMenuItem"
        Me.MengeÄndernToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.MengeÄndernToolStripMenuItem.Text = "Menge ändern"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Tilt)
        Me.TabPage9.Controls.Add(Me.Label20)
        Me.TabPage9.Controls.Add(Me.degree)
        Me.TabPage9.Controls.Add(Me.AD)
        Me.TabPage9.Controls.Add(Me.Label19)
        Me.TabPage9.Controls.Add(Me.spirs)
        Me.TabPage9.Controls.Add(Me.Label18)
        Me.TabPage9.Controls.Add(Me.Spir)
        Me.TabPage9.Controls.Add(Me.Label17)
        Me.TabPage9.Controls.Add(Me.Anir)
        Me.TabPage9.Controls.Add(Me.Label16)
        Me.TabPage9.Controls.Add(Me.Anim)
        Me.TabPage9.Controls.Add(Me.Label15)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(427, 251)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "Animation"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Tilt
        '
        Me.Tilt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tilt.Location = New System.Drawing.Point(213, 150)
        Me.Tilt.Name = "Tilt"
        Me.Tilt.ReadOnly = True
        Me.Tilt.Size = New System.Drawing.Size(193, 20)
        Me.Tilt.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(15, 153)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(138, 13)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Anzahl gekippter Bilder"
        '
        'degree
        '
        Me.degree.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.degree.Location = New System.Drawing.Point(213, 72)
        Me.degree.Name = "degree"
        Me.degree.ReadOnly = True
        Me.degree.Size = New System.Drawing.Size(193, 20)
        Me.degree.TabIndex = 25
        '
        'AD
        '
        Me.AD.Enabled = False
        Me.AD.Location = New System.Drawing.Point(213, 72)
        Me.AD.Name = "AD"
        Me.AD.Size = New System.Drawing.Size(193, 20)
        Me.AD.TabIndex = 24
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 75)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Animationsdrehung"
        '
        'spirs
        '
        Me.spirs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.spirs.Location = New System.Drawing.Point(213, 124)
        Me.spirs.Name = "spirs"
        Me.spirs.ReadOnly = True
        Me.spirs.Size = New System.Drawing.Size(193, 20)
        Me.spirs.TabIndex = 22
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 127)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(134, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Anzahl geneigte Bilder"
        '
        'Spir
        '
        Me.Spir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Spir.Location = New System.Drawing.Point(213, 98)
        Me.Spir.Name = "Spir"
        Me.Spir.ReadOnly = True
        Me.Spir.Size = New System.Drawing.Size(193, 20)
        Me.Spir.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Anzahl Bilder"
        '
        'Anir
        '
        Me.Anir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Anir.Location = New System.Drawing.Point(213, 46)
        Me.Anir.Name = "Anir"
        Me.Anir.ReadOnly = True
        Me.Anir.Size = New System.Drawing.Size(193, 20)
        Me.Anir.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Animationsrate"
        '
        'Anim
        '
        Me.Anim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Anim.Location = New System.Drawing.Point(213, 20)
        Me.Anim.Name = "Anim"
        Me.Anim.ReadOnly = True
        Me.Anim.Size = New System.Drawing.Size(193, 20)
        Me.Anim.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Animiert"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label21)
        Me.TabPage11.Controls.Add(Me.TrackBar1)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(427, 251)
        Me.TabPage11.TabIndex = 5
        Me.TabPage11.Text = "Objektvorschau"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(15, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(152, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Rotationsgeschwindigkeit"
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.SystemColors.Window
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(18, 39)
        Me.TrackBar1.Maximum = 5
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(393, 45)
        Me.TrackBar1.TabIndex = 23
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar1.Value = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(327, 517)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 35)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Speichern"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(437, 557)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Objektübersicht"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Location = New System.Drawing.Point(6, 19)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(425, 532)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.ListView2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(417, 506)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Objekte"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(8, 6)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(403, 494)
        Me.ListView2.TabIndex = 0
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 296
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Datei"
        Me.ColumnHeader3.Width = 107
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Ablage"
        Me.ColumnHeader4.Width = 339
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KodierenToolStripMenuItem, Me.ToolStripMenuItem7, Me.KodiereAnExtraOrtToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(187, 54)
        '
        'KodierenToolStripMenuItem
        '
        Me.KodierenToolStripMenuItem.Name = "KodierenToolStripMenuItem"
        Me.KodierenToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.KodierenToolStripMenuItem.Text = "Kodieren"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(183, 6)
        '
        'KodiereAnExtraOrtToolStripMenuItem
        '
        Me.KodiereAnExtraOrtToolStripMenuItem.Name = "KodiereAnExtraOrtToolStripMenuItem"
        Me.KodiereAnExtraOrtToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.KodiereAnExtraOrtToolStripMenuItem.Text = "An extra Ort kodieren"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.ListView3)
        Me.TabPage7.Controls.Add(Me.Label12)
        Me.TabPage7.Controls.Add(Me.TextBox1)
        Me.TabPage7.Controls.Add(Me.Button3)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(417, 506)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Suche"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView3.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(9, 49)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(402, 451)
        Me.ListView3.TabIndex = 4
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Name"
        Me.ColumnHeader8.Width = 285
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Datei"
        Me.ColumnHeader9.Width = 108
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Ablage"
        Me.ColumnHeader10.Width = 351
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KodierenToolStripMenuItem1, Me.ToolStripMenuItem8, Me.AnExtraOrtKodierenToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(187, 54)
        '
        'KodierenToolStripMenuItem1
        '
        Me.KodierenToolStripMenuItem1.Name = "KodierenToolStripMenuItem1"
        Me.KodierenToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.KodierenToolStripMenuItem1.Text = "Kodieren"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(183, 6)
        '
        'AnExtraOrtKodierenToolStripMenuItem1
        '
        Me.AnExtraOrtKodierenToolStripMenuItem1.Name = "AnExtraOrtKodierenToolStripMenuItem1"
        Me.AnExtraOrtKodierenToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.AnExtraOrtKodierenToolStripMenuItem1.Text = "An extra Ort kodieren"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Begriff:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(80, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(234, 20)
        Me.TextBox1.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(320, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(91, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Start"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(933, 569)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "*.dat Übersicht"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(921, 558)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gefundene Objekte"
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(6, 19)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(909, 533)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Dateien (*.dat)"
        Me.ColumnHeader1.Width = 209
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Größe"
        Me.ColumnHeader5.Width = 118
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Letzte Änderung"
        Me.ColumnHeader6.Width = 160
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Pfad"
        Me.ColumnHeader7.Width = 359
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button5)
        Me.TabPage8.Controls.Add(Me.Button4)
        Me.TabPage8.Controls.Add(Me.ListView4)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(933, 569)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Logfile"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(688, 539)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(118, 27)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Leeren"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(812, 539)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(118, 27)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Speichern"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11})
        Me.ListView4.Location = New System.Drawing.Point(3, 18)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(927, 515)
        Me.ListView4.TabIndex = 0
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Logsätze"
        Me.ColumnHeader11.Width = 904
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'ListView5
        '
        Me.ListView5.Location = New System.Drawing.Point(1069, 39)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(142, 262)
        Me.ListView5.TabIndex = 6
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.List
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 45
        '
        'ListView6
        '
        Me.ListView6.Location = New System.Drawing.Point(1069, 334)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(142, 232)
        Me.ListView6.TabIndex = 7
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.List
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(1050, 589)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "English"
        '
        'LID
        '
        Me.LID.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.LID.Name = "LID"
        Me.LID.Size = New System.Drawing.Size(13, 17)
        Me.LID.Text = "0"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel5.Text = "LanguageID:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 652)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.ListView6)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ListView5)
        Me.Controls.Add(Me.ObjData)
        Me.Controls.Add(Me.LocoTool)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LocoGUI"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
