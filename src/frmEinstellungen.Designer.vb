<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEinstellungen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEinstellungen))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tabSetup = New System.Windows.Forms.TabControl()
        Me._setupClient = New System.Windows.Forms.TabPage()
        Me.gb_dbtype = New System.Windows.Forms.GroupBox()
        Me.rb_PostgreSQL = New System.Windows.Forms.RadioButton()
        Me.rb_SQLite = New System.Windows.Forms.RadioButton()
        Me.cb_dbautoconnect = New System.Windows.Forms.CheckBox()
        Me.lbl_setupClient = New System.Windows.Forms.Label()
        Me.lbl_selectlanguage = New System.Windows.Forms.Label()
        Me.cbLanguages = New System.Windows.Forms.ComboBox()
        Me._setupClientPath = New System.Windows.Forms.TabPage()
        Me.tb_analyspath = New System.Windows.Forms.TextBox()
        Me.lbl_analyspath = New System.Windows.Forms.Label()
        Me.btnselectanalyspath = New System.Windows.Forms.Button()
        Me.imgListSetup = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_setupClientPath = New System.Windows.Forms.Label()
        Me.tb_standardtbeleg = New System.Windows.Forms.TextBox()
        Me.lbl_standardtbeleg = New System.Windows.Forms.Label()
        Me.btnselecttbeleg = New System.Windows.Forms.Button()
        Me._setupLicense = New System.Windows.Forms.TabPage()
        Me.btncleanlicence = New System.Windows.Forms.Button()
        Me.btnselectlicencekey = New System.Windows.Forms.Button()
        Me.lbllicensekey = New System.Windows.Forms.Label()
        Me.lbl_setupLicense = New System.Windows.Forms.Label()
        Me._setupDatabase = New System.Windows.Forms.TabPage()
        Me.lblDBIntervallInfo = New System.Windows.Forms.Label()
        Me.lbl_DBIntervall = New System.Windows.Forms.Label()
        Me.tbDBIntervall = New System.Windows.Forms.TrackBar()
        Me.lbl_setupDatabase = New System.Windows.Forms.Label()
        Me._setupUser = New System.Windows.Forms.TabPage()
        Me.lbl_setupUser = New System.Windows.Forms.Label()
        Me.lbl_adminonly = New System.Windows.Forms.Label()
        Me.lbl_adminpassword = New System.Windows.Forms.Label()
        Me.tbadminpassword = New System.Windows.Forms.TextBox()
        Me.btnbtnkilluser = New System.Windows.Forms.Button()
        Me.btnbtnedituser = New System.Windows.Forms.Button()
        Me.tvBenutzer = New System.Windows.Forms.TreeView()
        Me.btnbtnadduser = New System.Windows.Forms.Button()
        Me.cb_usercontrol = New System.Windows.Forms.CheckBox()
        Me._setupUserfields = New System.Windows.Forms.TabPage()
        Me.lbl_setupUserfields = New System.Windows.Forms.Label()
        Me.cb_userfield3 = New System.Windows.Forms.CheckBox()
        Me.cb_userfield2 = New System.Windows.Forms.CheckBox()
        Me.cb_userfield1 = New System.Windows.Forms.CheckBox()
        Me.tb_userfield3 = New System.Windows.Forms.TextBox()
        Me.tb_userfield2 = New System.Windows.Forms.TextBox()
        Me.tb_userfield1 = New System.Windows.Forms.TextBox()
        Me._setupBuchung = New System.Windows.Forms.TabPage()
        Me.lbl_setupBuchung = New System.Windows.Forms.Label()
        Me.cb_withouttime = New System.Windows.Forms.CheckBox()
        Me._setupTrash = New System.Windows.Forms.TabPage()
        Me.tabTrash = New System.Windows.Forms.TabControl()
        Me._tauschpartner = New System.Windows.Forms.TabPage()
        Me.grdTrashTauschpartner = New System.Windows.Forms.DataGridView()
        Me._palett = New System.Windows.Forms.TabPage()
        Me.grdTrashLadungstraeger = New System.Windows.Forms.DataGridView()
        Me.btnTrashForever = New System.Windows.Forms.Button()
        Me.btnunTrash = New System.Windows.Forms.Button()
        Me.lbl_setupTrash = New System.Windows.Forms.Label()
        Me.lstEinstellungen = New System.Windows.Forms.DataGridView()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel1.SuspendLayout()
        Me.tabSetup.SuspendLayout()
        Me._setupClient.SuspendLayout()
        Me.gb_dbtype.SuspendLayout()
        Me._setupClientPath.SuspendLayout()
        Me._setupLicense.SuspendLayout()
        Me._setupDatabase.SuspendLayout()
        CType(Me.tbDBIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._setupUser.SuspendLayout()
        Me._setupUserfields.SuspendLayout()
        Me._setupBuchung.SuspendLayout()
        Me._setupTrash.SuspendLayout()
        Me.tabTrash.SuspendLayout()
        Me._tauschpartner.SuspendLayout()
        CType(Me.grdTrashTauschpartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._palett.SuspendLayout()
        CType(Me.grdTrashLadungstraeger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstEinstellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tabSetup)
        Me.Panel1.Location = New System.Drawing.Point(198, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(503, 232)
        Me.Panel1.TabIndex = 2
        '
        'tabSetup
        '
        Me.tabSetup.Controls.Add(Me._setupClient)
        Me.tabSetup.Controls.Add(Me._setupClientPath)
        Me.tabSetup.Controls.Add(Me._setupLicense)
        Me.tabSetup.Controls.Add(Me._setupDatabase)
        Me.tabSetup.Controls.Add(Me._setupUser)
        Me.tabSetup.Controls.Add(Me._setupUserfields)
        Me.tabSetup.Controls.Add(Me._setupBuchung)
        Me.tabSetup.Controls.Add(Me._setupTrash)
        Me.tabSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSetup.Location = New System.Drawing.Point(0, 0)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.SelectedIndex = 0
        Me.tabSetup.Size = New System.Drawing.Size(501, 230)
        Me.tabSetup.TabIndex = 2
        '
        '_setupClient
        '
        Me._setupClient.BackgroundImage = CType(resources.GetObject("_setupClient.BackgroundImage"), System.Drawing.Image)
        Me._setupClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupClient.Controls.Add(Me.gb_dbtype)
        Me._setupClient.Controls.Add(Me.cb_dbautoconnect)
        Me._setupClient.Controls.Add(Me.lbl_setupClient)
        Me._setupClient.Controls.Add(Me.lbl_selectlanguage)
        Me._setupClient.Controls.Add(Me.cbLanguages)
        Me._setupClient.Location = New System.Drawing.Point(4, 22)
        Me._setupClient.Name = "_setupClient"
        Me._setupClient.Size = New System.Drawing.Size(493, 204)
        Me._setupClient.TabIndex = 4
        Me._setupClient.Text = "_setupClient"
        Me._setupClient.UseVisualStyleBackColor = True
        '
        'gb_dbtype
        '
        Me.gb_dbtype.Controls.Add(Me.rb_PostgreSQL)
        Me.gb_dbtype.Controls.Add(Me.rb_SQLite)
        Me.gb_dbtype.Location = New System.Drawing.Point(13, 70)
        Me.gb_dbtype.Name = "gb_dbtype"
        Me.gb_dbtype.Size = New System.Drawing.Size(462, 50)
        Me.gb_dbtype.TabIndex = 30
        Me.gb_dbtype.TabStop = False
        Me.gb_dbtype.Tag = "DBon0"
        Me.gb_dbtype.Text = "gb_dbtype"
        '
        'rb_PostgreSQL
        '
        Me.rb_PostgreSQL.Location = New System.Drawing.Point(246, 19)
        Me.rb_PostgreSQL.Name = "rb_PostgreSQL"
        Me.rb_PostgreSQL.Size = New System.Drawing.Size(210, 24)
        Me.rb_PostgreSQL.TabIndex = 1
        Me.rb_PostgreSQL.TabStop = True
        Me.rb_PostgreSQL.Text = "rb_PostgreSQL"
        Me.rb_PostgreSQL.UseVisualStyleBackColor = True
        '
        'rb_SQLite
        '
        Me.rb_SQLite.Location = New System.Drawing.Point(13, 19)
        Me.rb_SQLite.Name = "rb_SQLite"
        Me.rb_SQLite.Size = New System.Drawing.Size(210, 24)
        Me.rb_SQLite.TabIndex = 0
        Me.rb_SQLite.TabStop = True
        Me.rb_SQLite.Text = "rb_SQLite"
        Me.rb_SQLite.UseVisualStyleBackColor = True
        '
        'cb_dbautoconnect
        '
        Me.cb_dbautoconnect.Location = New System.Drawing.Point(13, 47)
        Me.cb_dbautoconnect.Name = "cb_dbautoconnect"
        Me.cb_dbautoconnect.Size = New System.Drawing.Size(462, 17)
        Me.cb_dbautoconnect.TabIndex = 29
        Me.cb_dbautoconnect.Text = "cb_dbautoconnect"
        Me.cb_dbautoconnect.UseVisualStyleBackColor = True
        '
        'lbl_setupClient
        '
        Me.lbl_setupClient.AutoSize = True
        Me.lbl_setupClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupClient.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupClient.Name = "lbl_setupClient"
        Me.lbl_setupClient.Size = New System.Drawing.Size(90, 13)
        Me.lbl_setupClient.TabIndex = 28
        Me.lbl_setupClient.Text = "lbl_setupClient"
        '
        'lbl_selectlanguage
        '
        Me.lbl_selectlanguage.Location = New System.Drawing.Point(10, 23)
        Me.lbl_selectlanguage.Name = "lbl_selectlanguage"
        Me.lbl_selectlanguage.Size = New System.Drawing.Size(165, 17)
        Me.lbl_selectlanguage.TabIndex = 1
        Me.lbl_selectlanguage.Text = "lbl_selectlanguage"
        '
        'cbLanguages
        '
        Me.cbLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLanguages.FormattingEnabled = True
        Me.cbLanguages.Location = New System.Drawing.Point(181, 20)
        Me.cbLanguages.Name = "cbLanguages"
        Me.cbLanguages.Size = New System.Drawing.Size(208, 21)
        Me.cbLanguages.TabIndex = 0
        '
        '_setupClientPath
        '
        Me._setupClientPath.BackgroundImage = CType(resources.GetObject("_setupClientPath.BackgroundImage"), System.Drawing.Image)
        Me._setupClientPath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupClientPath.Controls.Add(Me.tb_analyspath)
        Me._setupClientPath.Controls.Add(Me.lbl_analyspath)
        Me._setupClientPath.Controls.Add(Me.btnselectanalyspath)
        Me._setupClientPath.Controls.Add(Me.lbl_setupClientPath)
        Me._setupClientPath.Controls.Add(Me.tb_standardtbeleg)
        Me._setupClientPath.Controls.Add(Me.lbl_standardtbeleg)
        Me._setupClientPath.Controls.Add(Me.btnselecttbeleg)
        Me._setupClientPath.Location = New System.Drawing.Point(4, 22)
        Me._setupClientPath.Name = "_setupClientPath"
        Me._setupClientPath.Size = New System.Drawing.Size(493, 204)
        Me._setupClientPath.TabIndex = 6
        Me._setupClientPath.Text = "_setupClientPath"
        Me._setupClientPath.UseVisualStyleBackColor = True
        '
        'tb_analyspath
        '
        Me.tb_analyspath.Location = New System.Drawing.Point(15, 102)
        Me.tb_analyspath.Name = "tb_analyspath"
        Me.tb_analyspath.Size = New System.Drawing.Size(388, 20)
        Me.tb_analyspath.TabIndex = 6
        Me.tb_analyspath.Text = "tb_analyspath"
        '
        'lbl_analyspath
        '
        Me.lbl_analyspath.Location = New System.Drawing.Point(12, 79)
        Me.lbl_analyspath.Name = "lbl_analyspath"
        Me.lbl_analyspath.Size = New System.Drawing.Size(463, 17)
        Me.lbl_analyspath.TabIndex = 5
        Me.lbl_analyspath.Text = "lbl_analyspath"
        '
        'btnselectanalyspath
        '
        Me.btnselectanalyspath.ImageKey = "folder-open.png"
        Me.btnselectanalyspath.ImageList = Me.imgListSetup
        Me.btnselectanalyspath.Location = New System.Drawing.Point(410, 97)
        Me.btnselectanalyspath.Name = "btnselectanalyspath"
        Me.btnselectanalyspath.Size = New System.Drawing.Size(70, 29)
        Me.btnselectanalyspath.TabIndex = 4
        Me.btnselectanalyspath.UseVisualStyleBackColor = True
        '
        'imgListSetup
        '
        Me.imgListSetup.ImageStream = CType(resources.GetObject("imgListSetup.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListSetup.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListSetup.Images.SetKeyName(0, "pencil.png")
        Me.imgListSetup.Images.SetKeyName(1, "folder-open-document.png")
        Me.imgListSetup.Images.SetKeyName(2, "user.png")
        Me.imgListSetup.Images.SetKeyName(3, "user--minus.png")
        Me.imgListSetup.Images.SetKeyName(4, "user--pencil.png")
        Me.imgListSetup.Images.SetKeyName(5, "user--plus.png")
        Me.imgListSetup.Images.SetKeyName(6, "building.png")
        Me.imgListSetup.Images.SetKeyName(7, "wooden-box.png")
        Me.imgListSetup.Images.SetKeyName(8, "folder-open.png")
        '
        'lbl_setupClientPath
        '
        Me.lbl_setupClientPath.AutoSize = True
        Me.lbl_setupClientPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupClientPath.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupClientPath.Name = "lbl_setupClientPath"
        Me.lbl_setupClientPath.Size = New System.Drawing.Size(116, 13)
        Me.lbl_setupClientPath.TabIndex = 3
        Me.lbl_setupClientPath.Text = "lbl_setupClientPath"
        '
        'tb_standardtbeleg
        '
        Me.tb_standardtbeleg.Location = New System.Drawing.Point(13, 46)
        Me.tb_standardtbeleg.Name = "tb_standardtbeleg"
        Me.tb_standardtbeleg.Size = New System.Drawing.Size(388, 20)
        Me.tb_standardtbeleg.TabIndex = 2
        Me.tb_standardtbeleg.Text = "tb_standardtbeleg"
        '
        'lbl_standardtbeleg
        '
        Me.lbl_standardtbeleg.Location = New System.Drawing.Point(10, 23)
        Me.lbl_standardtbeleg.Name = "lbl_standardtbeleg"
        Me.lbl_standardtbeleg.Size = New System.Drawing.Size(463, 17)
        Me.lbl_standardtbeleg.TabIndex = 1
        Me.lbl_standardtbeleg.Text = "lbl_standardtbeleg"
        '
        'btnselecttbeleg
        '
        Me.btnselecttbeleg.ImageKey = "folder-open-document.png"
        Me.btnselecttbeleg.ImageList = Me.imgListSetup
        Me.btnselecttbeleg.Location = New System.Drawing.Point(408, 41)
        Me.btnselecttbeleg.Name = "btnselecttbeleg"
        Me.btnselecttbeleg.Size = New System.Drawing.Size(70, 29)
        Me.btnselecttbeleg.TabIndex = 0
        Me.btnselecttbeleg.UseVisualStyleBackColor = True
        '
        '_setupLicense
        '
        Me._setupLicense.BackgroundImage = CType(resources.GetObject("_setupLicense.BackgroundImage"), System.Drawing.Image)
        Me._setupLicense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupLicense.Controls.Add(Me.btncleanlicence)
        Me._setupLicense.Controls.Add(Me.btnselectlicencekey)
        Me._setupLicense.Controls.Add(Me.lbllicensekey)
        Me._setupLicense.Controls.Add(Me.lbl_setupLicense)
        Me._setupLicense.Location = New System.Drawing.Point(4, 22)
        Me._setupLicense.Name = "_setupLicense"
        Me._setupLicense.Size = New System.Drawing.Size(493, 204)
        Me._setupLicense.TabIndex = 3
        Me._setupLicense.Text = "_setupLicense"
        Me._setupLicense.UseVisualStyleBackColor = True
        '
        'btncleanlicence
        '
        Me.btncleanlicence.Image = CType(resources.GetObject("btncleanlicence.Image"), System.Drawing.Image)
        Me.btncleanlicence.Location = New System.Drawing.Point(408, 76)
        Me.btncleanlicence.Name = "btncleanlicence"
        Me.btncleanlicence.Size = New System.Drawing.Size(70, 29)
        Me.btncleanlicence.TabIndex = 32
        Me.btncleanlicence.UseVisualStyleBackColor = True
        '
        'btnselectlicencekey
        '
        Me.btnselectlicencekey.ImageKey = "folder-open-document.png"
        Me.btnselectlicencekey.ImageList = Me.imgListSetup
        Me.btnselectlicencekey.Location = New System.Drawing.Point(408, 41)
        Me.btnselectlicencekey.Name = "btnselectlicencekey"
        Me.btnselectlicencekey.Size = New System.Drawing.Size(70, 29)
        Me.btnselectlicencekey.TabIndex = 31
        Me.btnselectlicencekey.UseVisualStyleBackColor = True
        '
        'lbllicensekey
        '
        Me.lbllicensekey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllicensekey.Location = New System.Drawing.Point(10, 23)
        Me.lbllicensekey.Name = "lbllicensekey"
        Me.lbllicensekey.Size = New System.Drawing.Size(381, 172)
        Me.lbllicensekey.TabIndex = 30
        '
        'lbl_setupLicense
        '
        Me.lbl_setupLicense.AutoSize = True
        Me.lbl_setupLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupLicense.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupLicense.Name = "lbl_setupLicense"
        Me.lbl_setupLicense.Size = New System.Drawing.Size(102, 13)
        Me.lbl_setupLicense.TabIndex = 29
        Me.lbl_setupLicense.Text = "lbl_setupLicense"
        '
        '_setupDatabase
        '
        Me._setupDatabase.BackgroundImage = CType(resources.GetObject("_setupDatabase.BackgroundImage"), System.Drawing.Image)
        Me._setupDatabase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupDatabase.Controls.Add(Me.lblDBIntervallInfo)
        Me._setupDatabase.Controls.Add(Me.lbl_DBIntervall)
        Me._setupDatabase.Controls.Add(Me.tbDBIntervall)
        Me._setupDatabase.Controls.Add(Me.lbl_setupDatabase)
        Me._setupDatabase.Location = New System.Drawing.Point(4, 22)
        Me._setupDatabase.Name = "_setupDatabase"
        Me._setupDatabase.Padding = New System.Windows.Forms.Padding(3)
        Me._setupDatabase.Size = New System.Drawing.Size(493, 204)
        Me._setupDatabase.TabIndex = 0
        Me._setupDatabase.Text = "_setupDatabase"
        Me._setupDatabase.UseVisualStyleBackColor = True
        '
        'lblDBIntervallInfo
        '
        Me.lblDBIntervallInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDBIntervallInfo.Location = New System.Drawing.Point(432, 23)
        Me.lblDBIntervallInfo.Name = "lblDBIntervallInfo"
        Me.lblDBIntervallInfo.Size = New System.Drawing.Size(42, 19)
        Me.lblDBIntervallInfo.TabIndex = 4
        Me.lblDBIntervallInfo.Text = "lblDBIntervallInfo"
        Me.lblDBIntervallInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_DBIntervall
        '
        Me.lbl_DBIntervall.AutoEllipsis = True
        Me.lbl_DBIntervall.Location = New System.Drawing.Point(10, 23)
        Me.lbl_DBIntervall.Name = "lbl_DBIntervall"
        Me.lbl_DBIntervall.Size = New System.Drawing.Size(242, 45)
        Me.lbl_DBIntervall.TabIndex = 3
        Me.lbl_DBIntervall.Text = "lbl_DBIntervall"
        '
        'tbDBIntervall
        '
        Me.tbDBIntervall.Location = New System.Drawing.Point(254, 23)
        Me.tbDBIntervall.Maximum = 60
        Me.tbDBIntervall.Minimum = 5
        Me.tbDBIntervall.Name = "tbDBIntervall"
        Me.tbDBIntervall.Size = New System.Drawing.Size(172, 45)
        Me.tbDBIntervall.SmallChange = 5
        Me.tbDBIntervall.TabIndex = 2
        Me.tbDBIntervall.TickFrequency = 2
        Me.tbDBIntervall.Value = 5
        '
        'lbl_setupDatabase
        '
        Me.lbl_setupDatabase.AutoSize = True
        Me.lbl_setupDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupDatabase.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupDatabase.Name = "lbl_setupDatabase"
        Me.lbl_setupDatabase.Size = New System.Drawing.Size(112, 13)
        Me.lbl_setupDatabase.TabIndex = 1
        Me.lbl_setupDatabase.Text = "lbl_setupDatabase"
        '
        '_setupUser
        '
        Me._setupUser.BackgroundImage = CType(resources.GetObject("_setupUser.BackgroundImage"), System.Drawing.Image)
        Me._setupUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupUser.Controls.Add(Me.lbl_setupUser)
        Me._setupUser.Controls.Add(Me.lbl_adminonly)
        Me._setupUser.Controls.Add(Me.lbl_adminpassword)
        Me._setupUser.Controls.Add(Me.tbadminpassword)
        Me._setupUser.Controls.Add(Me.btnbtnkilluser)
        Me._setupUser.Controls.Add(Me.btnbtnedituser)
        Me._setupUser.Controls.Add(Me.tvBenutzer)
        Me._setupUser.Controls.Add(Me.btnbtnadduser)
        Me._setupUser.Controls.Add(Me.cb_usercontrol)
        Me._setupUser.Location = New System.Drawing.Point(4, 22)
        Me._setupUser.Name = "_setupUser"
        Me._setupUser.Padding = New System.Windows.Forms.Padding(3)
        Me._setupUser.Size = New System.Drawing.Size(493, 204)
        Me._setupUser.TabIndex = 1
        Me._setupUser.Tag = "AdminOnly_1"
        Me._setupUser.Text = "_setupUser"
        Me._setupUser.UseVisualStyleBackColor = True
        '
        'lbl_setupUser
        '
        Me.lbl_setupUser.AutoSize = True
        Me.lbl_setupUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupUser.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupUser.Name = "lbl_setupUser"
        Me.lbl_setupUser.Size = New System.Drawing.Size(84, 13)
        Me.lbl_setupUser.TabIndex = 27
        Me.lbl_setupUser.Text = "lbl_setupUser"
        '
        'lbl_adminonly
        '
        Me.lbl_adminonly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_adminonly.Location = New System.Drawing.Point(8, 89)
        Me.lbl_adminonly.Name = "lbl_adminonly"
        Me.lbl_adminonly.Size = New System.Drawing.Size(465, 20)
        Me.lbl_adminonly.TabIndex = 26
        Me.lbl_adminonly.Tag = "AdminOnly0"
        Me.lbl_adminonly.Text = "lbl_adminonly"
        Me.lbl_adminonly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_adminonly.Visible = False
        '
        'lbl_adminpassword
        '
        Me.lbl_adminpassword.Location = New System.Drawing.Point(8, 43)
        Me.lbl_adminpassword.Name = "lbl_adminpassword"
        Me.lbl_adminpassword.Size = New System.Drawing.Size(221, 20)
        Me.lbl_adminpassword.TabIndex = 25
        Me.lbl_adminpassword.Tag = "AdminOnly1"
        Me.lbl_adminpassword.Text = "lbl_adminpassword"
        '
        'tbadminpassword
        '
        Me.tbadminpassword.Location = New System.Drawing.Point(10, 66)
        Me.tbadminpassword.Name = "tbadminpassword"
        Me.tbadminpassword.Size = New System.Drawing.Size(219, 20)
        Me.tbadminpassword.TabIndex = 24
        Me.tbadminpassword.Tag = "AdminOnly1"
        '
        'btnbtnkilluser
        '
        Me.btnbtnkilluser.ImageKey = "user--minus.png"
        Me.btnbtnkilluser.ImageList = Me.imgListSetup
        Me.btnbtnkilluser.Location = New System.Drawing.Point(160, 92)
        Me.btnbtnkilluser.Name = "btnbtnkilluser"
        Me.btnbtnkilluser.Size = New System.Drawing.Size(70, 29)
        Me.btnbtnkilluser.TabIndex = 5
        Me.btnbtnkilluser.Tag = "AdminOnly1"
        Me.btnbtnkilluser.UseVisualStyleBackColor = True
        '
        'btnbtnedituser
        '
        Me.btnbtnedituser.ImageKey = "user--pencil.png"
        Me.btnbtnedituser.ImageList = Me.imgListSetup
        Me.btnbtnedituser.Location = New System.Drawing.Point(85, 92)
        Me.btnbtnedituser.Name = "btnbtnedituser"
        Me.btnbtnedituser.Size = New System.Drawing.Size(70, 29)
        Me.btnbtnedituser.TabIndex = 4
        Me.btnbtnedituser.Tag = "AdminOnly1"
        Me.btnbtnedituser.UseVisualStyleBackColor = True
        '
        'tvBenutzer
        '
        Me.tvBenutzer.Location = New System.Drawing.Point(236, 3)
        Me.tvBenutzer.Name = "tvBenutzer"
        Me.tvBenutzer.Size = New System.Drawing.Size(254, 195)
        Me.tvBenutzer.TabIndex = 3
        Me.tvBenutzer.Tag = "AdminOnly1"
        '
        'btnbtnadduser
        '
        Me.btnbtnadduser.ImageKey = "user--plus.png"
        Me.btnbtnadduser.ImageList = Me.imgListSetup
        Me.btnbtnadduser.Location = New System.Drawing.Point(10, 92)
        Me.btnbtnadduser.Name = "btnbtnadduser"
        Me.btnbtnadduser.Size = New System.Drawing.Size(70, 29)
        Me.btnbtnadduser.TabIndex = 2
        Me.btnbtnadduser.Tag = "AdminOnly1"
        Me.btnbtnadduser.UseVisualStyleBackColor = True
        '
        'cb_usercontrol
        '
        Me.cb_usercontrol.Location = New System.Drawing.Point(10, 23)
        Me.cb_usercontrol.Name = "cb_usercontrol"
        Me.cb_usercontrol.Size = New System.Drawing.Size(219, 17)
        Me.cb_usercontrol.TabIndex = 0
        Me.cb_usercontrol.Tag = "AdminOnly1"
        Me.cb_usercontrol.Text = "cb_usercontrol"
        Me.cb_usercontrol.UseVisualStyleBackColor = True
        '
        '_setupUserfields
        '
        Me._setupUserfields.BackgroundImage = CType(resources.GetObject("_setupUserfields.BackgroundImage"), System.Drawing.Image)
        Me._setupUserfields.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupUserfields.Controls.Add(Me.lbl_setupUserfields)
        Me._setupUserfields.Controls.Add(Me.cb_userfield3)
        Me._setupUserfields.Controls.Add(Me.cb_userfield2)
        Me._setupUserfields.Controls.Add(Me.cb_userfield1)
        Me._setupUserfields.Controls.Add(Me.tb_userfield3)
        Me._setupUserfields.Controls.Add(Me.tb_userfield2)
        Me._setupUserfields.Controls.Add(Me.tb_userfield1)
        Me._setupUserfields.Location = New System.Drawing.Point(4, 22)
        Me._setupUserfields.Name = "_setupUserfields"
        Me._setupUserfields.Size = New System.Drawing.Size(493, 204)
        Me._setupUserfields.TabIndex = 5
        Me._setupUserfields.Text = "_setupUserfields"
        Me._setupUserfields.UseVisualStyleBackColor = True
        '
        'lbl_setupUserfields
        '
        Me.lbl_setupUserfields.AutoSize = True
        Me.lbl_setupUserfields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupUserfields.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupUserfields.Name = "lbl_setupUserfields"
        Me.lbl_setupUserfields.Size = New System.Drawing.Size(114, 13)
        Me.lbl_setupUserfields.TabIndex = 9
        Me.lbl_setupUserfields.Text = "lbl_setupUserfields"
        '
        'cb_userfield3
        '
        Me.cb_userfield3.Location = New System.Drawing.Point(10, 69)
        Me.cb_userfield3.Name = "cb_userfield3"
        Me.cb_userfield3.Size = New System.Drawing.Size(199, 17)
        Me.cb_userfield3.TabIndex = 8
        Me.cb_userfield3.Text = "cb_userfield3"
        Me.cb_userfield3.UseVisualStyleBackColor = True
        '
        'cb_userfield2
        '
        Me.cb_userfield2.Location = New System.Drawing.Point(10, 46)
        Me.cb_userfield2.Name = "cb_userfield2"
        Me.cb_userfield2.Size = New System.Drawing.Size(199, 17)
        Me.cb_userfield2.TabIndex = 7
        Me.cb_userfield2.Text = "cb_userfield2"
        Me.cb_userfield2.UseVisualStyleBackColor = True
        '
        'cb_userfield1
        '
        Me.cb_userfield1.Location = New System.Drawing.Point(10, 23)
        Me.cb_userfield1.Name = "cb_userfield1"
        Me.cb_userfield1.Size = New System.Drawing.Size(199, 17)
        Me.cb_userfield1.TabIndex = 6
        Me.cb_userfield1.Text = "cb_userfield1"
        Me.cb_userfield1.UseVisualStyleBackColor = True
        '
        'tb_userfield3
        '
        Me.tb_userfield3.Location = New System.Drawing.Point(215, 67)
        Me.tb_userfield3.Name = "tb_userfield3"
        Me.tb_userfield3.Size = New System.Drawing.Size(246, 20)
        Me.tb_userfield3.TabIndex = 5
        '
        'tb_userfield2
        '
        Me.tb_userfield2.Location = New System.Drawing.Point(215, 44)
        Me.tb_userfield2.Name = "tb_userfield2"
        Me.tb_userfield2.Size = New System.Drawing.Size(246, 20)
        Me.tb_userfield2.TabIndex = 3
        '
        'tb_userfield1
        '
        Me.tb_userfield1.Location = New System.Drawing.Point(215, 21)
        Me.tb_userfield1.Name = "tb_userfield1"
        Me.tb_userfield1.Size = New System.Drawing.Size(246, 20)
        Me.tb_userfield1.TabIndex = 1
        '
        '_setupBuchung
        '
        Me._setupBuchung.BackgroundImage = CType(resources.GetObject("_setupBuchung.BackgroundImage"), System.Drawing.Image)
        Me._setupBuchung.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupBuchung.Controls.Add(Me.lbl_setupBuchung)
        Me._setupBuchung.Controls.Add(Me.cb_withouttime)
        Me._setupBuchung.Location = New System.Drawing.Point(4, 22)
        Me._setupBuchung.Name = "_setupBuchung"
        Me._setupBuchung.Size = New System.Drawing.Size(493, 204)
        Me._setupBuchung.TabIndex = 7
        Me._setupBuchung.Text = "_setupBuchung"
        Me._setupBuchung.UseVisualStyleBackColor = True
        '
        'lbl_setupBuchung
        '
        Me.lbl_setupBuchung.AutoSize = True
        Me.lbl_setupBuchung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupBuchung.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupBuchung.Name = "lbl_setupBuchung"
        Me.lbl_setupBuchung.Size = New System.Drawing.Size(108, 13)
        Me.lbl_setupBuchung.TabIndex = 2
        Me.lbl_setupBuchung.Text = "lbl_setupBuchung"
        '
        'cb_withouttime
        '
        Me.cb_withouttime.Location = New System.Drawing.Point(10, 23)
        Me.cb_withouttime.Name = "cb_withouttime"
        Me.cb_withouttime.Size = New System.Drawing.Size(471, 17)
        Me.cb_withouttime.TabIndex = 0
        Me.cb_withouttime.Text = "cb_withouttime"
        Me.cb_withouttime.UseVisualStyleBackColor = True
        '
        '_setupTrash
        '
        Me._setupTrash.BackgroundImage = CType(resources.GetObject("_setupTrash.BackgroundImage"), System.Drawing.Image)
        Me._setupTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupTrash.Controls.Add(Me.tabTrash)
        Me._setupTrash.Controls.Add(Me.btnTrashForever)
        Me._setupTrash.Controls.Add(Me.btnunTrash)
        Me._setupTrash.Controls.Add(Me.lbl_setupTrash)
        Me._setupTrash.Location = New System.Drawing.Point(4, 22)
        Me._setupTrash.Name = "_setupTrash"
        Me._setupTrash.Size = New System.Drawing.Size(493, 204)
        Me._setupTrash.TabIndex = 8
        Me._setupTrash.Text = "_setupTrash"
        Me._setupTrash.UseVisualStyleBackColor = True
        '
        'tabTrash
        '
        Me.tabTrash.Controls.Add(Me._tauschpartner)
        Me.tabTrash.Controls.Add(Me._palett)
        Me.tabTrash.ImageList = Me.imgListSetup
        Me.tabTrash.Location = New System.Drawing.Point(3, 32)
        Me.tabTrash.Name = "tabTrash"
        Me.tabTrash.SelectedIndex = 0
        Me.tabTrash.Size = New System.Drawing.Size(411, 187)
        Me.tabTrash.TabIndex = 6
        '
        '_tauschpartner
        '
        Me._tauschpartner.Controls.Add(Me.grdTrashTauschpartner)
        Me._tauschpartner.ImageKey = "building.png"
        Me._tauschpartner.Location = New System.Drawing.Point(4, 23)
        Me._tauschpartner.Name = "_tauschpartner"
        Me._tauschpartner.Padding = New System.Windows.Forms.Padding(3)
        Me._tauschpartner.Size = New System.Drawing.Size(403, 160)
        Me._tauschpartner.TabIndex = 0
        Me._tauschpartner.Text = "_tauschpartner"
        Me._tauschpartner.UseVisualStyleBackColor = True
        '
        'grdTrashTauschpartner
        '
        Me.grdTrashTauschpartner.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdTrashTauschpartner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTrashTauschpartner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTrashTauschpartner.Location = New System.Drawing.Point(3, 3)
        Me.grdTrashTauschpartner.Name = "grdTrashTauschpartner"
        Me.grdTrashTauschpartner.Size = New System.Drawing.Size(397, 154)
        Me.grdTrashTauschpartner.TabIndex = 24
        '
        '_palett
        '
        Me._palett.Controls.Add(Me.grdTrashLadungstraeger)
        Me._palett.ImageKey = "wooden-box.png"
        Me._palett.Location = New System.Drawing.Point(4, 23)
        Me._palett.Name = "_palett"
        Me._palett.Padding = New System.Windows.Forms.Padding(3)
        Me._palett.Size = New System.Drawing.Size(403, 160)
        Me._palett.TabIndex = 1
        Me._palett.Text = "_palett"
        Me._palett.UseVisualStyleBackColor = True
        '
        'grdTrashLadungstraeger
        '
        Me.grdTrashLadungstraeger.AllowUserToAddRows = False
        Me.grdTrashLadungstraeger.AllowUserToDeleteRows = False
        Me.grdTrashLadungstraeger.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdTrashLadungstraeger.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTrashLadungstraeger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTrashLadungstraeger.Location = New System.Drawing.Point(3, 3)
        Me.grdTrashLadungstraeger.Name = "grdTrashLadungstraeger"
        Me.grdTrashLadungstraeger.ReadOnly = True
        Me.grdTrashLadungstraeger.Size = New System.Drawing.Size(397, 154)
        Me.grdTrashLadungstraeger.TabIndex = 23
        '
        'btnTrashForever
        '
        Me.btnTrashForever.Image = CType(resources.GetObject("btnTrashForever.Image"), System.Drawing.Image)
        Me.btnTrashForever.Location = New System.Drawing.Point(416, 90)
        Me.btnTrashForever.Name = "btnTrashForever"
        Me.btnTrashForever.Size = New System.Drawing.Size(70, 29)
        Me.btnTrashForever.TabIndex = 5
        Me.btnTrashForever.UseVisualStyleBackColor = True
        '
        'btnunTrash
        '
        Me.btnunTrash.Image = CType(resources.GetObject("btnunTrash.Image"), System.Drawing.Image)
        Me.btnunTrash.Location = New System.Drawing.Point(416, 55)
        Me.btnunTrash.Name = "btnunTrash"
        Me.btnunTrash.Size = New System.Drawing.Size(70, 29)
        Me.btnunTrash.TabIndex = 4
        Me.btnunTrash.UseVisualStyleBackColor = True
        '
        'lbl_setupTrash
        '
        Me.lbl_setupTrash.AutoSize = True
        Me.lbl_setupTrash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupTrash.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupTrash.Name = "lbl_setupTrash"
        Me.lbl_setupTrash.Size = New System.Drawing.Size(90, 13)
        Me.lbl_setupTrash.TabIndex = 3
        Me.lbl_setupTrash.Text = "lbl_setupTrash"
        '
        'lstEinstellungen
        '
        Me.lstEinstellungen.AllowUserToAddRows = False
        Me.lstEinstellungen.AllowUserToDeleteRows = False
        Me.lstEinstellungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstEinstellungen.Location = New System.Drawing.Point(11, 12)
        Me.lstEinstellungen.MultiSelect = False
        Me.lstEinstellungen.Name = "lstEinstellungen"
        Me.lstEinstellungen.ReadOnly = True
        Me.lstEinstellungen.Size = New System.Drawing.Size(181, 232)
        Me.lstEinstellungen.TabIndex = 22
        '
        'btnexit
        '
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(611, 250)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(89, 46)
        Me.btnexit.TabIndex = 21
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.Location = New System.Drawing.Point(516, 250)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 46)
        Me.btnok.TabIndex = 20
        Me.btnok.UseVisualStyleBackColor = True
        '
        'frmEinstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 305)
        Me.Controls.Add(Me.lstEinstellungen)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEinstellungen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "_frmEinstellungen"
        Me.Panel1.ResumeLayout(False)
        Me.tabSetup.ResumeLayout(False)
        Me._setupClient.ResumeLayout(False)
        Me._setupClient.PerformLayout()
        Me.gb_dbtype.ResumeLayout(False)
        Me._setupClientPath.ResumeLayout(False)
        Me._setupClientPath.PerformLayout()
        Me._setupLicense.ResumeLayout(False)
        Me._setupLicense.PerformLayout()
        Me._setupDatabase.ResumeLayout(False)
        Me._setupDatabase.PerformLayout()
        CType(Me.tbDBIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me._setupUser.ResumeLayout(False)
        Me._setupUser.PerformLayout()
        Me._setupUserfields.ResumeLayout(False)
        Me._setupUserfields.PerformLayout()
        Me._setupBuchung.ResumeLayout(False)
        Me._setupBuchung.PerformLayout()
        Me._setupTrash.ResumeLayout(False)
        Me._setupTrash.PerformLayout()
        Me.tabTrash.ResumeLayout(False)
        Me._tauschpartner.ResumeLayout(False)
        CType(Me.grdTrashTauschpartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me._palett.ResumeLayout(False)
        CType(Me.grdTrashLadungstraeger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstEinstellungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabSetup As System.Windows.Forms.TabControl
    Friend WithEvents _setupDatabase As System.Windows.Forms.TabPage
    Friend WithEvents _setupUser As System.Windows.Forms.TabPage
    Friend WithEvents btnbtnadduser As System.Windows.Forms.Button
    Friend WithEvents cb_usercontrol As System.Windows.Forms.CheckBox
    Friend WithEvents tvBenutzer As System.Windows.Forms.TreeView
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnbtnedituser As System.Windows.Forms.Button
    Friend WithEvents btnbtnkilluser As System.Windows.Forms.Button
    Friend WithEvents lbl_adminpassword As System.Windows.Forms.Label
    Friend WithEvents tbadminpassword As System.Windows.Forms.TextBox
    Friend WithEvents lbl_adminonly As System.Windows.Forms.Label
    Friend WithEvents _setupLicense As System.Windows.Forms.TabPage
    Friend WithEvents _setupClient As System.Windows.Forms.TabPage
    Friend WithEvents lbl_selectlanguage As System.Windows.Forms.Label
    Friend WithEvents cbLanguages As System.Windows.Forms.ComboBox
    Friend WithEvents _setupUserfields As System.Windows.Forms.TabPage
    Friend WithEvents tb_userfield3 As System.Windows.Forms.TextBox
    Friend WithEvents tb_userfield2 As System.Windows.Forms.TextBox
    Friend WithEvents tb_userfield1 As System.Windows.Forms.TextBox
    Friend WithEvents cb_userfield1 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_userfield3 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_userfield2 As System.Windows.Forms.CheckBox
    Friend WithEvents _setupClientPath As System.Windows.Forms.TabPage
    Friend WithEvents tb_standardtbeleg As System.Windows.Forms.TextBox
    Friend WithEvents lbl_standardtbeleg As System.Windows.Forms.Label
    Friend WithEvents btnselecttbeleg As System.Windows.Forms.Button
    Friend WithEvents imgListSetup As System.Windows.Forms.ImageList
    Friend WithEvents _setupBuchung As System.Windows.Forms.TabPage
    Friend WithEvents cb_withouttime As System.Windows.Forms.CheckBox
    Friend WithEvents lstEinstellungen As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_setupDatabase As System.Windows.Forms.Label
    Friend WithEvents lbl_setupUser As System.Windows.Forms.Label
    Friend WithEvents lbl_setupClient As System.Windows.Forms.Label
    Friend WithEvents lbl_setupUserfields As System.Windows.Forms.Label
    Friend WithEvents lbl_setupClientPath As System.Windows.Forms.Label
    Friend WithEvents lbl_setupBuchung As System.Windows.Forms.Label
    Friend WithEvents _setupTrash As System.Windows.Forms.TabPage
    Friend WithEvents lbl_DBIntervall As System.Windows.Forms.Label
    Friend WithEvents tbDBIntervall As System.Windows.Forms.TrackBar
    Friend WithEvents lblDBIntervallInfo As System.Windows.Forms.Label
    Friend WithEvents btnTrashForever As System.Windows.Forms.Button
    Friend WithEvents btnunTrash As System.Windows.Forms.Button
    Friend WithEvents lbl_setupTrash As System.Windows.Forms.Label
    Friend WithEvents tabTrash As System.Windows.Forms.TabControl
    Friend WithEvents _tauschpartner As System.Windows.Forms.TabPage
    Friend WithEvents grdTrashTauschpartner As System.Windows.Forms.DataGridView
    Friend WithEvents _palett As System.Windows.Forms.TabPage
    Friend WithEvents grdTrashLadungstraeger As System.Windows.Forms.DataGridView
    Friend WithEvents cb_dbautoconnect As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_setupLicense As System.Windows.Forms.Label
    Friend WithEvents lbllicensekey As System.Windows.Forms.Label
    Friend WithEvents btnselectlicencekey As System.Windows.Forms.Button
    Friend WithEvents btncleanlicence As System.Windows.Forms.Button
    Friend WithEvents tb_analyspath As System.Windows.Forms.TextBox
    Friend WithEvents lbl_analyspath As System.Windows.Forms.Label
    Friend WithEvents btnselectanalyspath As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gb_dbtype As System.Windows.Forms.GroupBox
    Friend WithEvents rb_PostgreSQL As System.Windows.Forms.RadioButton
    Friend WithEvents rb_SQLite As System.Windows.Forms.RadioButton
End Class
