Partial Class frmEinstellungenDB
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer geändert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEinstellungenDB))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tabSetup = New System.Windows.Forms.TabControl()
        Me._setupDatabase = New System.Windows.Forms.TabPage()
        Me.btnresetgrids = New System.Windows.Forms.Button()
        Me.lbl_resetgrids = New System.Windows.Forms.Label()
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
        Me.TabUserfields = New System.Windows.Forms.TabControl()
        Me._userfield1 = New System.Windows.Forms.TabPage()
        Me.rb_noautofillUserfield_1 = New System.Windows.Forms.RadioButton()
        Me.btnopenuserlistUserfield_1 = New System.Windows.Forms.Button()
        Me.cb_fillfromselectionUserfield_1 = New System.Windows.Forms.CheckBox()
        Me.rb_fillfromuserlistUserfield_1 = New System.Windows.Forms.RadioButton()
        Me.lbl_AliasUserfield_1 = New System.Windows.Forms.Label()
        Me.gbautofilltype_Userfield_1 = New System.Windows.Forms.GroupBox()
        Me.rb_fillfromtpUserfield_1 = New System.Windows.Forms.RadioButton()
        Me.rb_fillglobalUserfield_1 = New System.Windows.Forms.RadioButton()
        Me.tb_userfield1 = New System.Windows.Forms.TextBox()
        Me.cb_ActivateUserfield1 = New System.Windows.Forms.CheckBox()
        Me.rb_autofillUserfield_1 = New System.Windows.Forms.RadioButton()
        Me._userfield2 = New System.Windows.Forms.TabPage()
        Me.btnopenuserlistUserfield_2 = New System.Windows.Forms.Button()
        Me.rb_noautofillUserfield_2 = New System.Windows.Forms.RadioButton()
        Me.rb_fillfromuserlistUserfield_2 = New System.Windows.Forms.RadioButton()
        Me.lbl_AliasUserfield_2 = New System.Windows.Forms.Label()
        Me.gbautofilltype_Userfield_2 = New System.Windows.Forms.GroupBox()
        Me.rb_fillfromtpUserfield_2 = New System.Windows.Forms.RadioButton()
        Me.rb_fillglobalUserfield_2 = New System.Windows.Forms.RadioButton()
        Me.cb_fillfromselectionUserfield_2 = New System.Windows.Forms.CheckBox()
        Me.rb_autofillUserfield_2 = New System.Windows.Forms.RadioButton()
        Me.cb_ActivateUserfield2 = New System.Windows.Forms.CheckBox()
        Me.tb_userfield2 = New System.Windows.Forms.TextBox()
        Me._userfield3 = New System.Windows.Forms.TabPage()
        Me.btnopenuserlistUserfield_3 = New System.Windows.Forms.Button()
        Me.rb_fillfromuserlistUserfield_3 = New System.Windows.Forms.RadioButton()
        Me.gbautofilltype_Userfield_3 = New System.Windows.Forms.GroupBox()
        Me.rb_fillfromtpUserfield_3 = New System.Windows.Forms.RadioButton()
        Me.rb_fillglobalUserfield_3 = New System.Windows.Forms.RadioButton()
        Me.rb_noautofillUserfield_3 = New System.Windows.Forms.RadioButton()
        Me.lbl_AliasUserfield_3 = New System.Windows.Forms.Label()
        Me.cb_fillfromselectionUserfield_3 = New System.Windows.Forms.CheckBox()
        Me.rb_autofillUserfield_3 = New System.Windows.Forms.RadioButton()
        Me.cb_ActivateUserfield3 = New System.Windows.Forms.CheckBox()
        Me.tb_userfield3 = New System.Windows.Forms.TextBox()
        Me.lbl_setupUserfields = New System.Windows.Forms.Label()
        Me._setupBuchung = New System.Windows.Forms.TabPage()
        Me.cb_allowmultilt = New System.Windows.Forms.CheckBox()
        Me.gb_doublecheck = New System.Windows.Forms.GroupBox()
        Me.clb_doublecheck = New System.Windows.Forms.CheckedListBox()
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
        Me._setupAutonum = New System.Windows.Forms.TabPage()
        Me.btnunlocknextnum = New System.Windows.Forms.Button()
        Me.lbl_numfield = New System.Windows.Forms.Label()
        Me.lbl_nummask = New System.Windows.Forms.Label()
        Me.lbl_nextnum = New System.Windows.Forms.Label()
        Me.cb_numeditable = New System.Windows.Forms.CheckBox()
        Me.cb_numfield = New System.Windows.Forms.ComboBox()
        Me.tb_nummask = New System.Windows.Forms.TextBox()
        Me.tb_nextnum = New System.Windows.Forms.TextBox()
        Me.lbl_Autonum = New System.Windows.Forms.Label()
        Me._setupGroups = New System.Windows.Forms.TabPage()
        Me.btngrouping = New System.Windows.Forms.Button()
        Me.btnkillgroup = New System.Windows.Forms.Button()
        Me.btnaddgroup = New System.Windows.Forms.Button()
        Me.lbl_setupGroups = New System.Windows.Forms.Label()
        Me.tabGroups = New System.Windows.Forms.TabControl()
        Me._tauschpartnergroup = New System.Windows.Forms.TabPage()
        Me.grdGroupTP = New System.Windows.Forms.DataGridView()
        Me._palettgroup = New System.Windows.Forms.TabPage()
        Me.grdGroupLT = New System.Windows.Forms.DataGridView()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SetupListFromTabControl1 = New Palettenkonto_v3.SetupListFromTabControl()
        Me.Panel1.SuspendLayout()
        Me.tabSetup.SuspendLayout()
        Me._setupDatabase.SuspendLayout()
        CType(Me.tbDBIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._setupUser.SuspendLayout()
        Me._setupUserfields.SuspendLayout()
        Me.TabUserfields.SuspendLayout()
        Me._userfield1.SuspendLayout()
        Me.gbautofilltype_Userfield_1.SuspendLayout()
        Me._userfield2.SuspendLayout()
        Me.gbautofilltype_Userfield_2.SuspendLayout()
        Me._userfield3.SuspendLayout()
        Me.gbautofilltype_Userfield_3.SuspendLayout()
        Me._setupBuchung.SuspendLayout()
        Me.gb_doublecheck.SuspendLayout()
        Me._setupTrash.SuspendLayout()
        Me.tabTrash.SuspendLayout()
        Me._tauschpartner.SuspendLayout()
        CType(Me.grdTrashTauschpartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._palett.SuspendLayout()
        CType(Me.grdTrashLadungstraeger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._setupAutonum.SuspendLayout()
        Me._setupGroups.SuspendLayout()
        Me.tabGroups.SuspendLayout()
        Me._tauschpartnergroup.SuspendLayout()
        CType(Me.grdGroupTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._palettgroup.SuspendLayout()
        CType(Me.grdGroupLT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tabSetup)
        Me.Panel1.Location = New System.Drawing.Point(198, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(503, 290)
        Me.Panel1.TabIndex = 2
        '
        'tabSetup
        '
        Me.tabSetup.Controls.Add(Me._setupDatabase)
        Me.tabSetup.Controls.Add(Me._setupUser)
        Me.tabSetup.Controls.Add(Me._setupUserfields)
        Me.tabSetup.Controls.Add(Me._setupBuchung)
        Me.tabSetup.Controls.Add(Me._setupTrash)
        Me.tabSetup.Controls.Add(Me._setupAutonum)
        Me.tabSetup.Controls.Add(Me._setupGroups)
        Me.tabSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSetup.Location = New System.Drawing.Point(0, 0)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.SelectedIndex = 0
        Me.tabSetup.Size = New System.Drawing.Size(501, 288)
        Me.tabSetup.TabIndex = 2
        '
        '_setupDatabase
        '
        Me._setupDatabase.BackgroundImage = My.Resources.Resources.database
        Me._setupDatabase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupDatabase.Controls.Add(Me.btnresetgrids)
        Me._setupDatabase.Controls.Add(Me.lbl_resetgrids)
        Me._setupDatabase.Controls.Add(Me.lblDBIntervallInfo)
        Me._setupDatabase.Controls.Add(Me.lbl_DBIntervall)
        Me._setupDatabase.Controls.Add(Me.tbDBIntervall)
        Me._setupDatabase.Controls.Add(Me.lbl_setupDatabase)
        Me._setupDatabase.Location = New System.Drawing.Point(4, 22)
        Me._setupDatabase.Name = "_setupDatabase"
        Me._setupDatabase.Padding = New System.Windows.Forms.Padding(3)
        Me._setupDatabase.Size = New System.Drawing.Size(493, 262)
        Me._setupDatabase.TabIndex = 0
        Me._setupDatabase.Text = "_setupDatabase"
        Me._setupDatabase.UseVisualStyleBackColor = True
        '
        'btnresetgrids
        '
        Me.btnresetgrids.Image = My.Resources.Resources.eraser
        Me.btnresetgrids.Location = New System.Drawing.Point(13, 101)
        Me.btnresetgrids.Name = "btnresetgrids"
        Me.btnresetgrids.Size = New System.Drawing.Size(70, 29)
        Me.btnresetgrids.TabIndex = 6
        Me.btnresetgrids.UseVisualStyleBackColor = True
        '
        'lbl_resetgrids
        '
        Me.lbl_resetgrids.Location = New System.Drawing.Point(89, 107)
        Me.lbl_resetgrids.Name = "lbl_resetgrids"
        Me.lbl_resetgrids.Size = New System.Drawing.Size(172, 23)
        Me.lbl_resetgrids.TabIndex = 5
        Me.lbl_resetgrids.Text = "lbl_resetgrids"
        '
        'lblDBIntervallInfo
        '
        Me.lblDBIntervallInfo.Location = New System.Drawing.Point(143, 41)
        Me.lblDBIntervallInfo.Name = "lblDBIntervallInfo"
        Me.lblDBIntervallInfo.Size = New System.Drawing.Size(42, 17)
        Me.lblDBIntervallInfo.TabIndex = 4
        Me.lblDBIntervallInfo.Text = "lblDBIntervallInfo"
        Me.lblDBIntervallInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_DBIntervall
        '
        Me.lbl_DBIntervall.AutoEllipsis = True
        Me.lbl_DBIntervall.Location = New System.Drawing.Point(10, 28)
        Me.lbl_DBIntervall.Name = "lbl_DBIntervall"
        Me.lbl_DBIntervall.Size = New System.Drawing.Size(175, 30)
        Me.lbl_DBIntervall.TabIndex = 3
        Me.lbl_DBIntervall.Text = "lbl_DBIntervall"
        '
        'tbDBIntervall
        '
        Me.tbDBIntervall.Location = New System.Drawing.Point(6, 61)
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
        Me._setupUser.BackgroundImage = My.Resources.Resources.users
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
        Me._setupUser.Size = New System.Drawing.Size(493, 262)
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
        Me.btnbtnkilluser.Image = My.Resources.Resources.user__minus
        Me.btnbtnkilluser.Location = New System.Drawing.Point(160, 92)
        Me.btnbtnkilluser.Name = "btnbtnkilluser"
        Me.btnbtnkilluser.Size = New System.Drawing.Size(70, 29)
        Me.btnbtnkilluser.TabIndex = 5
        Me.btnbtnkilluser.Tag = "AdminOnly1"
        Me.btnbtnkilluser.UseVisualStyleBackColor = True
        '
        'btnbtnedituser
        '
        Me.btnbtnedituser.Image = My.Resources.Resources.user__pencil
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
        Me.tvBenutzer.Size = New System.Drawing.Size(254, 270)
        Me.tvBenutzer.TabIndex = 3
        Me.tvBenutzer.Tag = "AdminOnly1"
        '
        'btnbtnadduser
        '
        Me.btnbtnadduser.Image = My.Resources.Resources.user__plus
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
        Me._setupUserfields.BackgroundImage = My.Resources.Resources.tag_pencil
        Me._setupUserfields.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupUserfields.Controls.Add(Me.TabUserfields)
        Me._setupUserfields.Controls.Add(Me.lbl_setupUserfields)
        Me._setupUserfields.Location = New System.Drawing.Point(4, 22)
        Me._setupUserfields.Name = "_setupUserfields"
        Me._setupUserfields.Size = New System.Drawing.Size(493, 262)
        Me._setupUserfields.TabIndex = 5
        Me._setupUserfields.Text = "_setupUserfields"
        Me._setupUserfields.UseVisualStyleBackColor = True
        '
        'TabUserfields
        '
        Me.TabUserfields.Controls.Add(Me._userfield1)
        Me.TabUserfields.Controls.Add(Me._userfield2)
        Me.TabUserfields.Controls.Add(Me._userfield3)
        Me.TabUserfields.Location = New System.Drawing.Point(10, 23)
        Me.TabUserfields.Name = "TabUserfields"
        Me.TabUserfields.SelectedIndex = 0
        Me.TabUserfields.Size = New System.Drawing.Size(471, 256)
        Me.TabUserfields.TabIndex = 17
        '
        '_userfield1
        '
        Me._userfield1.Controls.Add(Me.rb_noautofillUserfield_1)
        Me._userfield1.Controls.Add(Me.btnopenuserlistUserfield_1)
        Me._userfield1.Controls.Add(Me.cb_fillfromselectionUserfield_1)
        Me._userfield1.Controls.Add(Me.rb_fillfromuserlistUserfield_1)
        Me._userfield1.Controls.Add(Me.lbl_AliasUserfield_1)
        Me._userfield1.Controls.Add(Me.gbautofilltype_Userfield_1)
        Me._userfield1.Controls.Add(Me.tb_userfield1)
        Me._userfield1.Controls.Add(Me.cb_ActivateUserfield1)
        Me._userfield1.Controls.Add(Me.rb_autofillUserfield_1)
        Me._userfield1.Location = New System.Drawing.Point(4, 22)
        Me._userfield1.Name = "_userfield1"
        Me._userfield1.Padding = New System.Windows.Forms.Padding(3)
        Me._userfield1.Size = New System.Drawing.Size(463, 230)
        Me._userfield1.TabIndex = 0
        Me._userfield1.Text = "_userfield1"
        Me._userfield1.UseVisualStyleBackColor = True
        '
        'rb_noautofillUserfield_1
        '
        Me.rb_noautofillUserfield_1.Checked = True
        Me.rb_noautofillUserfield_1.Location = New System.Drawing.Point(15, 59)
        Me.rb_noautofillUserfield_1.Name = "rb_noautofillUserfield_1"
        Me.rb_noautofillUserfield_1.Size = New System.Drawing.Size(441, 17)
        Me.rb_noautofillUserfield_1.TabIndex = 20
        Me.rb_noautofillUserfield_1.TabStop = True
        Me.rb_noautofillUserfield_1.Tag = "ControlUserfield1"
        Me.rb_noautofillUserfield_1.Text = "rb_noautofillUserfield_1"
        Me.rb_noautofillUserfield_1.UseVisualStyleBackColor = True
        '
        'btnopenuserlistUserfield_1
        '
        Me.btnopenuserlistUserfield_1.Image = My.Resources.Resources.book__pencil
        Me.btnopenuserlistUserfield_1.Location = New System.Drawing.Point(386, 179)
        Me.btnopenuserlistUserfield_1.Name = "btnopenuserlistUserfield_1"
        Me.btnopenuserlistUserfield_1.Size = New System.Drawing.Size(70, 29)
        Me.btnopenuserlistUserfield_1.TabIndex = 19
        Me.btnopenuserlistUserfield_1.Tag = "ControlUserfield1_FillFromUserlistSubControlUserfield1"
        Me.btnopenuserlistUserfield_1.UseVisualStyleBackColor = True
        '
        'cb_fillfromselectionUserfield_1
        '
        Me.cb_fillfromselectionUserfield_1.Location = New System.Drawing.Point(38, 105)
        Me.cb_fillfromselectionUserfield_1.Name = "cb_fillfromselectionUserfield_1"
        Me.cb_fillfromselectionUserfield_1.Size = New System.Drawing.Size(418, 17)
        Me.cb_fillfromselectionUserfield_1.TabIndex = 16
        Me.cb_fillfromselectionUserfield_1.Tag = "ControlUserfield1_AutoFillSubControlUserfield1"
        Me.cb_fillfromselectionUserfield_1.Text = "cb_fillfromselectionUserfield_1"
        Me.cb_fillfromselectionUserfield_1.UseVisualStyleBackColor = True
        '
        'rb_fillfromuserlistUserfield_1
        '
        Me.rb_fillfromuserlistUserfield_1.Location = New System.Drawing.Point(15, 185)
        Me.rb_fillfromuserlistUserfield_1.Name = "rb_fillfromuserlistUserfield_1"
        Me.rb_fillfromuserlistUserfield_1.Size = New System.Drawing.Size(358, 17)
        Me.rb_fillfromuserlistUserfield_1.TabIndex = 15
        Me.rb_fillfromuserlistUserfield_1.Tag = "ControlUserfield1"
        Me.rb_fillfromuserlistUserfield_1.Text = "rb_fillfromuserlistUserfield_1"
        Me.rb_fillfromuserlistUserfield_1.UseVisualStyleBackColor = True
        '
        'lbl_AliasUserfield_1
        '
        Me.lbl_AliasUserfield_1.Location = New System.Drawing.Point(9, 36)
        Me.lbl_AliasUserfield_1.Name = "lbl_AliasUserfield_1"
        Me.lbl_AliasUserfield_1.Size = New System.Drawing.Size(199, 17)
        Me.lbl_AliasUserfield_1.TabIndex = 18
        Me.lbl_AliasUserfield_1.Tag = "ControlUserfield1"
        Me.lbl_AliasUserfield_1.Text = "lbl_AliasUserfield_1"
        '
        'gbautofilltype_Userfield_1
        '
        Me.gbautofilltype_Userfield_1.Controls.Add(Me.rb_fillfromtpUserfield_1)
        Me.gbautofilltype_Userfield_1.Controls.Add(Me.rb_fillglobalUserfield_1)
        Me.gbautofilltype_Userfield_1.Location = New System.Drawing.Point(38, 122)
        Me.gbautofilltype_Userfield_1.Name = "gbautofilltype_Userfield_1"
        Me.gbautofilltype_Userfield_1.Size = New System.Drawing.Size(418, 57)
        Me.gbautofilltype_Userfield_1.TabIndex = 17
        Me.gbautofilltype_Userfield_1.TabStop = False
        Me.gbautofilltype_Userfield_1.Tag = "ControlUserfield1_AutoFillSubControlUserfield1"
        '
        'rb_fillfromtpUserfield_1
        '
        Me.rb_fillfromtpUserfield_1.Checked = True
        Me.rb_fillfromtpUserfield_1.Location = New System.Drawing.Point(6, 11)
        Me.rb_fillfromtpUserfield_1.Name = "rb_fillfromtpUserfield_1"
        Me.rb_fillfromtpUserfield_1.Size = New System.Drawing.Size(406, 17)
        Me.rb_fillfromtpUserfield_1.TabIndex = 15
        Me.rb_fillfromtpUserfield_1.TabStop = True
        Me.rb_fillfromtpUserfield_1.Tag = ""
        Me.rb_fillfromtpUserfield_1.Text = "rb_fillfromtpUserfield_1"
        Me.rb_fillfromtpUserfield_1.UseVisualStyleBackColor = True
        '
        'rb_fillglobalUserfield_1
        '
        Me.rb_fillglobalUserfield_1.Location = New System.Drawing.Point(6, 34)
        Me.rb_fillglobalUserfield_1.Name = "rb_fillglobalUserfield_1"
        Me.rb_fillglobalUserfield_1.Size = New System.Drawing.Size(406, 17)
        Me.rb_fillglobalUserfield_1.TabIndex = 14
        Me.rb_fillglobalUserfield_1.Tag = ""
        Me.rb_fillglobalUserfield_1.Text = "rb_fillglobalUserfield_1"
        Me.rb_fillglobalUserfield_1.UseVisualStyleBackColor = True
        '
        'tb_userfield1
        '
        Me.tb_userfield1.Location = New System.Drawing.Point(213, 33)
        Me.tb_userfield1.Name = "tb_userfield1"
        Me.tb_userfield1.Size = New System.Drawing.Size(243, 20)
        Me.tb_userfield1.TabIndex = 12
        Me.tb_userfield1.Tag = "ControlUserfield1"
        '
        'cb_ActivateUserfield1
        '
        Me.cb_ActivateUserfield1.AutoSize = True
        Me.cb_ActivateUserfield1.BackColor = System.Drawing.SystemColors.Control
        Me.cb_ActivateUserfield1.Location = New System.Drawing.Point(5, 6)
        Me.cb_ActivateUserfield1.Name = "cb_ActivateUserfield1"
        Me.cb_ActivateUserfield1.Size = New System.Drawing.Size(130, 17)
        Me.cb_ActivateUserfield1.TabIndex = 13
        Me.cb_ActivateUserfield1.Text = "cb_ActivateUserfield1"
        Me.cb_ActivateUserfield1.UseVisualStyleBackColor = False
        '
        'rb_autofillUserfield_1
        '
        Me.rb_autofillUserfield_1.Location = New System.Drawing.Point(15, 82)
        Me.rb_autofillUserfield_1.Name = "rb_autofillUserfield_1"
        Me.rb_autofillUserfield_1.Size = New System.Drawing.Size(441, 17)
        Me.rb_autofillUserfield_1.TabIndex = 14
        Me.rb_autofillUserfield_1.Tag = "ControlUserfield1"
        Me.rb_autofillUserfield_1.Text = "rb_autofillUserfield_1"
        Me.rb_autofillUserfield_1.UseVisualStyleBackColor = True
        '
        '_userfield2
        '
        Me._userfield2.Controls.Add(Me.btnopenuserlistUserfield_2)
        Me._userfield2.Controls.Add(Me.rb_noautofillUserfield_2)
        Me._userfield2.Controls.Add(Me.rb_fillfromuserlistUserfield_2)
        Me._userfield2.Controls.Add(Me.lbl_AliasUserfield_2)
        Me._userfield2.Controls.Add(Me.gbautofilltype_Userfield_2)
        Me._userfield2.Controls.Add(Me.cb_fillfromselectionUserfield_2)
        Me._userfield2.Controls.Add(Me.rb_autofillUserfield_2)
        Me._userfield2.Controls.Add(Me.cb_ActivateUserfield2)
        Me._userfield2.Controls.Add(Me.tb_userfield2)
        Me._userfield2.Location = New System.Drawing.Point(4, 22)
        Me._userfield2.Name = "_userfield2"
        Me._userfield2.Padding = New System.Windows.Forms.Padding(3)
        Me._userfield2.Size = New System.Drawing.Size(463, 230)
        Me._userfield2.TabIndex = 1
        Me._userfield2.Text = "_userfield2"
        Me._userfield2.UseVisualStyleBackColor = True
        '
        'btnopenuserlistUserfield_2
        '
        Me.btnopenuserlistUserfield_2.Image = My.Resources.Resources.book__pencil
        Me.btnopenuserlistUserfield_2.Location = New System.Drawing.Point(386, 179)
        Me.btnopenuserlistUserfield_2.Name = "btnopenuserlistUserfield_2"
        Me.btnopenuserlistUserfield_2.Size = New System.Drawing.Size(70, 29)
        Me.btnopenuserlistUserfield_2.TabIndex = 27
        Me.btnopenuserlistUserfield_2.Tag = "ControlUserfield2_FillFromUserlistSubControlUserfield2"
        Me.btnopenuserlistUserfield_2.UseVisualStyleBackColor = True
        '
        'rb_noautofillUserfield_2
        '
        Me.rb_noautofillUserfield_2.Checked = True
        Me.rb_noautofillUserfield_2.Location = New System.Drawing.Point(15, 59)
        Me.rb_noautofillUserfield_2.Name = "rb_noautofillUserfield_2"
        Me.rb_noautofillUserfield_2.Size = New System.Drawing.Size(441, 17)
        Me.rb_noautofillUserfield_2.TabIndex = 26
        Me.rb_noautofillUserfield_2.TabStop = True
        Me.rb_noautofillUserfield_2.Tag = "ControlUserfield2"
        Me.rb_noautofillUserfield_2.Text = "rb_noautofillUserfield_2"
        Me.rb_noautofillUserfield_2.UseVisualStyleBackColor = True
        '
        'rb_fillfromuserlistUserfield_2
        '
        Me.rb_fillfromuserlistUserfield_2.Location = New System.Drawing.Point(15, 185)
        Me.rb_fillfromuserlistUserfield_2.Name = "rb_fillfromuserlistUserfield_2"
        Me.rb_fillfromuserlistUserfield_2.Size = New System.Drawing.Size(358, 17)
        Me.rb_fillfromuserlistUserfield_2.TabIndex = 22
        Me.rb_fillfromuserlistUserfield_2.Tag = "ControlUserfield2"
        Me.rb_fillfromuserlistUserfield_2.Text = "rb_fillfromuserlistUserfield_2"
        Me.rb_fillfromuserlistUserfield_2.UseVisualStyleBackColor = True
        '
        'lbl_AliasUserfield_2
        '
        Me.lbl_AliasUserfield_2.Location = New System.Drawing.Point(9, 36)
        Me.lbl_AliasUserfield_2.Name = "lbl_AliasUserfield_2"
        Me.lbl_AliasUserfield_2.Size = New System.Drawing.Size(199, 17)
        Me.lbl_AliasUserfield_2.TabIndex = 25
        Me.lbl_AliasUserfield_2.Tag = "ControlUserfield2"
        Me.lbl_AliasUserfield_2.Text = "lbl_AliasUserfield_2"
        '
        'gbautofilltype_Userfield_2
        '
        Me.gbautofilltype_Userfield_2.Controls.Add(Me.rb_fillfromtpUserfield_2)
        Me.gbautofilltype_Userfield_2.Controls.Add(Me.rb_fillglobalUserfield_2)
        Me.gbautofilltype_Userfield_2.Location = New System.Drawing.Point(38, 122)
        Me.gbautofilltype_Userfield_2.Name = "gbautofilltype_Userfield_2"
        Me.gbautofilltype_Userfield_2.Size = New System.Drawing.Size(418, 57)
        Me.gbautofilltype_Userfield_2.TabIndex = 24
        Me.gbautofilltype_Userfield_2.TabStop = False
        Me.gbautofilltype_Userfield_2.Tag = "ControlUserfield2_AutoFillSubControlUserfield2"
        '
        'rb_fillfromtpUserfield_2
        '
        Me.rb_fillfromtpUserfield_2.Checked = True
        Me.rb_fillfromtpUserfield_2.Location = New System.Drawing.Point(6, 11)
        Me.rb_fillfromtpUserfield_2.Name = "rb_fillfromtpUserfield_2"
        Me.rb_fillfromtpUserfield_2.Size = New System.Drawing.Size(406, 17)
        Me.rb_fillfromtpUserfield_2.TabIndex = 15
        Me.rb_fillfromtpUserfield_2.TabStop = True
        Me.rb_fillfromtpUserfield_2.Tag = ""
        Me.rb_fillfromtpUserfield_2.Text = "rb_fillfromtpUserfield_2"
        Me.rb_fillfromtpUserfield_2.UseVisualStyleBackColor = True
        '
        'rb_fillglobalUserfield_2
        '
        Me.rb_fillglobalUserfield_2.Location = New System.Drawing.Point(6, 34)
        Me.rb_fillglobalUserfield_2.Name = "rb_fillglobalUserfield_2"
        Me.rb_fillglobalUserfield_2.Size = New System.Drawing.Size(406, 17)
        Me.rb_fillglobalUserfield_2.TabIndex = 14
        Me.rb_fillglobalUserfield_2.Tag = ""
        Me.rb_fillglobalUserfield_2.Text = "rb_fillglobalUserfield_2"
        Me.rb_fillglobalUserfield_2.UseVisualStyleBackColor = True
        '
        'cb_fillfromselectionUserfield_2
        '
        Me.cb_fillfromselectionUserfield_2.Location = New System.Drawing.Point(38, 105)
        Me.cb_fillfromselectionUserfield_2.Name = "cb_fillfromselectionUserfield_2"
        Me.cb_fillfromselectionUserfield_2.Size = New System.Drawing.Size(418, 17)
        Me.cb_fillfromselectionUserfield_2.TabIndex = 23
        Me.cb_fillfromselectionUserfield_2.Tag = "ControlUserfield2_AutoFillSubControlUserfield2"
        Me.cb_fillfromselectionUserfield_2.Text = "cb_fillfromselectionUserfield_2"
        Me.cb_fillfromselectionUserfield_2.UseVisualStyleBackColor = True
        '
        'rb_autofillUserfield_2
        '
        Me.rb_autofillUserfield_2.Location = New System.Drawing.Point(15, 82)
        Me.rb_autofillUserfield_2.Name = "rb_autofillUserfield_2"
        Me.rb_autofillUserfield_2.Size = New System.Drawing.Size(441, 17)
        Me.rb_autofillUserfield_2.TabIndex = 21
        Me.rb_autofillUserfield_2.Tag = "ControlUserfield2"
        Me.rb_autofillUserfield_2.Text = "rb_autofillUserfield_2"
        Me.rb_autofillUserfield_2.UseVisualStyleBackColor = True
        '
        'cb_ActivateUserfield2
        '
        Me.cb_ActivateUserfield2.Location = New System.Drawing.Point(5, 6)
        Me.cb_ActivateUserfield2.Name = "cb_ActivateUserfield2"
        Me.cb_ActivateUserfield2.Size = New System.Drawing.Size(130, 17)
        Me.cb_ActivateUserfield2.TabIndex = 19
        Me.cb_ActivateUserfield2.Text = "cb_ActivateUserfield1"
        Me.cb_ActivateUserfield2.UseVisualStyleBackColor = True
        '
        'tb_userfield2
        '
        Me.tb_userfield2.Location = New System.Drawing.Point(213, 33)
        Me.tb_userfield2.Name = "tb_userfield2"
        Me.tb_userfield2.Size = New System.Drawing.Size(243, 20)
        Me.tb_userfield2.TabIndex = 18
        Me.tb_userfield2.Tag = "ControlUserfield2"
        '
        '_userfield3
        '
        Me._userfield3.Controls.Add(Me.btnopenuserlistUserfield_3)
        Me._userfield3.Controls.Add(Me.rb_fillfromuserlistUserfield_3)
        Me._userfield3.Controls.Add(Me.gbautofilltype_Userfield_3)
        Me._userfield3.Controls.Add(Me.rb_noautofillUserfield_3)
        Me._userfield3.Controls.Add(Me.lbl_AliasUserfield_3)
        Me._userfield3.Controls.Add(Me.cb_fillfromselectionUserfield_3)
        Me._userfield3.Controls.Add(Me.rb_autofillUserfield_3)
        Me._userfield3.Controls.Add(Me.cb_ActivateUserfield3)
        Me._userfield3.Controls.Add(Me.tb_userfield3)
        Me._userfield3.Location = New System.Drawing.Point(4, 22)
        Me._userfield3.Name = "_userfield3"
        Me._userfield3.Size = New System.Drawing.Size(463, 230)
        Me._userfield3.TabIndex = 2
        Me._userfield3.Text = "_userfield3"
        Me._userfield3.UseVisualStyleBackColor = True
        '
        'btnopenuserlistUserfield_3
        '
        Me.btnopenuserlistUserfield_3.Image = My.Resources.Resources.book__pencil
        Me.btnopenuserlistUserfield_3.Location = New System.Drawing.Point(386, 179)
        Me.btnopenuserlistUserfield_3.Name = "btnopenuserlistUserfield_3"
        Me.btnopenuserlistUserfield_3.Size = New System.Drawing.Size(70, 29)
        Me.btnopenuserlistUserfield_3.TabIndex = 33
        Me.btnopenuserlistUserfield_3.Tag = "ControlUserfield3_FillFromUserlistSubControlUserfield3"
        Me.btnopenuserlistUserfield_3.UseVisualStyleBackColor = True
        '
        'rb_fillfromuserlistUserfield_3
        '
        Me.rb_fillfromuserlistUserfield_3.Location = New System.Drawing.Point(15, 185)
        Me.rb_fillfromuserlistUserfield_3.Name = "rb_fillfromuserlistUserfield_3"
        Me.rb_fillfromuserlistUserfield_3.Size = New System.Drawing.Size(358, 17)
        Me.rb_fillfromuserlistUserfield_3.TabIndex = 32
        Me.rb_fillfromuserlistUserfield_3.Tag = "ControlUserfield3"
        Me.rb_fillfromuserlistUserfield_3.Text = "rb_fillfromuserlistUserfield_3"
        Me.rb_fillfromuserlistUserfield_3.UseVisualStyleBackColor = True
        '
        'gbautofilltype_Userfield_3
        '
        Me.gbautofilltype_Userfield_3.Controls.Add(Me.rb_fillfromtpUserfield_3)
        Me.gbautofilltype_Userfield_3.Controls.Add(Me.rb_fillglobalUserfield_3)
        Me.gbautofilltype_Userfield_3.Location = New System.Drawing.Point(38, 122)
        Me.gbautofilltype_Userfield_3.Name = "gbautofilltype_Userfield_3"
        Me.gbautofilltype_Userfield_3.Size = New System.Drawing.Size(418, 57)
        Me.gbautofilltype_Userfield_3.TabIndex = 31
        Me.gbautofilltype_Userfield_3.TabStop = False
        Me.gbautofilltype_Userfield_3.Tag = "ControlUserfield3_AutoFillSubControlUserfield3"
        '
        'rb_fillfromtpUserfield_3
        '
        Me.rb_fillfromtpUserfield_3.Checked = True
        Me.rb_fillfromtpUserfield_3.Location = New System.Drawing.Point(6, 11)
        Me.rb_fillfromtpUserfield_3.Name = "rb_fillfromtpUserfield_3"
        Me.rb_fillfromtpUserfield_3.Size = New System.Drawing.Size(406, 17)
        Me.rb_fillfromtpUserfield_3.TabIndex = 15
        Me.rb_fillfromtpUserfield_3.TabStop = True
        Me.rb_fillfromtpUserfield_3.Tag = ""
        Me.rb_fillfromtpUserfield_3.Text = "rb_fillfromtpUserfield_3"
        Me.rb_fillfromtpUserfield_3.UseVisualStyleBackColor = True
        '
        'rb_fillglobalUserfield_3
        '
        Me.rb_fillglobalUserfield_3.Location = New System.Drawing.Point(6, 34)
        Me.rb_fillglobalUserfield_3.Name = "rb_fillglobalUserfield_3"
        Me.rb_fillglobalUserfield_3.Size = New System.Drawing.Size(406, 17)
        Me.rb_fillglobalUserfield_3.TabIndex = 14
        Me.rb_fillglobalUserfield_3.Tag = ""
        Me.rb_fillglobalUserfield_3.Text = "rb_fillglobalUserfield_3"
        Me.rb_fillglobalUserfield_3.UseVisualStyleBackColor = True
        '
        'rb_noautofillUserfield_3
        '
        Me.rb_noautofillUserfield_3.Checked = True
        Me.rb_noautofillUserfield_3.Location = New System.Drawing.Point(15, 59)
        Me.rb_noautofillUserfield_3.Name = "rb_noautofillUserfield_3"
        Me.rb_noautofillUserfield_3.Size = New System.Drawing.Size(441, 17)
        Me.rb_noautofillUserfield_3.TabIndex = 30
        Me.rb_noautofillUserfield_3.TabStop = True
        Me.rb_noautofillUserfield_3.Tag = "ControlUserfield3"
        Me.rb_noautofillUserfield_3.Text = "rb_noautofillUserfield_3"
        Me.rb_noautofillUserfield_3.UseVisualStyleBackColor = True
        '
        'lbl_AliasUserfield_3
        '
        Me.lbl_AliasUserfield_3.Location = New System.Drawing.Point(9, 36)
        Me.lbl_AliasUserfield_3.Name = "lbl_AliasUserfield_3"
        Me.lbl_AliasUserfield_3.Size = New System.Drawing.Size(199, 17)
        Me.lbl_AliasUserfield_3.TabIndex = 29
        Me.lbl_AliasUserfield_3.Tag = "ControlUserfield3"
        Me.lbl_AliasUserfield_3.Text = "lbl_AliasUserfield_3"
        '
        'cb_fillfromselectionUserfield_3
        '
        Me.cb_fillfromselectionUserfield_3.Location = New System.Drawing.Point(38, 105)
        Me.cb_fillfromselectionUserfield_3.Name = "cb_fillfromselectionUserfield_3"
        Me.cb_fillfromselectionUserfield_3.Size = New System.Drawing.Size(418, 17)
        Me.cb_fillfromselectionUserfield_3.TabIndex = 28
        Me.cb_fillfromselectionUserfield_3.Tag = "ControlUserfield3_AutoFillSubControlUserfield3"
        Me.cb_fillfromselectionUserfield_3.Text = "cb_fillfromselectionUserfield_3"
        Me.cb_fillfromselectionUserfield_3.UseVisualStyleBackColor = True
        '
        'rb_autofillUserfield_3
        '
        Me.rb_autofillUserfield_3.Location = New System.Drawing.Point(15, 82)
        Me.rb_autofillUserfield_3.Name = "rb_autofillUserfield_3"
        Me.rb_autofillUserfield_3.Size = New System.Drawing.Size(441, 17)
        Me.rb_autofillUserfield_3.TabIndex = 27
        Me.rb_autofillUserfield_3.Tag = "ControlUserfield3"
        Me.rb_autofillUserfield_3.Text = "rb_autofillUserfield_3"
        Me.rb_autofillUserfield_3.UseVisualStyleBackColor = True
        '
        'cb_ActivateUserfield3
        '
        Me.cb_ActivateUserfield3.Location = New System.Drawing.Point(5, 6)
        Me.cb_ActivateUserfield3.Name = "cb_ActivateUserfield3"
        Me.cb_ActivateUserfield3.Size = New System.Drawing.Size(199, 17)
        Me.cb_ActivateUserfield3.TabIndex = 8
        Me.cb_ActivateUserfield3.Text = "cb_ActivateUserfield3"
        Me.cb_ActivateUserfield3.UseVisualStyleBackColor = True
        '
        'tb_userfield3
        '
        Me.tb_userfield3.Location = New System.Drawing.Point(213, 33)
        Me.tb_userfield3.Name = "tb_userfield3"
        Me.tb_userfield3.Size = New System.Drawing.Size(243, 20)
        Me.tb_userfield3.TabIndex = 5
        Me.tb_userfield3.Tag = "ControlUserfield3"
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
        '_setupBuchung
        '
        Me._setupBuchung.BackgroundImage = CType(resources.GetObject("_setupBuchung.BackgroundImage"), System.Drawing.Image)
        Me._setupBuchung.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupBuchung.Controls.Add(Me.cb_allowmultilt)
        Me._setupBuchung.Controls.Add(Me.gb_doublecheck)
        Me._setupBuchung.Controls.Add(Me.lbl_setupBuchung)
        Me._setupBuchung.Controls.Add(Me.cb_withouttime)
        Me._setupBuchung.Location = New System.Drawing.Point(4, 22)
        Me._setupBuchung.Name = "_setupBuchung"
        Me._setupBuchung.Size = New System.Drawing.Size(493, 262)
        Me._setupBuchung.TabIndex = 7
        Me._setupBuchung.Text = "_setupBuchung"
        Me._setupBuchung.UseVisualStyleBackColor = True
        '
        'cb_allowmultilt
        '
        Me.cb_allowmultilt.Location = New System.Drawing.Point(10, 150)
        Me.cb_allowmultilt.Name = "cb_allowmultilt"
        Me.cb_allowmultilt.Size = New System.Drawing.Size(471, 17)
        Me.cb_allowmultilt.TabIndex = 5
        Me.cb_allowmultilt.Text = "cb_allowmultilt"
        Me.cb_allowmultilt.UseVisualStyleBackColor = True
        '
        'gb_doublecheck
        '
        Me.gb_doublecheck.Controls.Add(Me.clb_doublecheck)
        Me.gb_doublecheck.Location = New System.Drawing.Point(10, 46)
        Me.gb_doublecheck.Name = "gb_doublecheck"
        Me.gb_doublecheck.Padding = New System.Windows.Forms.Padding(5)
        Me.gb_doublecheck.Size = New System.Drawing.Size(251, 98)
        Me.gb_doublecheck.TabIndex = 4
        Me.gb_doublecheck.TabStop = False
        Me.gb_doublecheck.Text = "gb_doublecheck"
        '
        'clb_doublecheck
        '
        Me.clb_doublecheck.BackColor = System.Drawing.SystemColors.Control
        Me.clb_doublecheck.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clb_doublecheck.CheckOnClick = True
        Me.clb_doublecheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clb_doublecheck.FormattingEnabled = True
        Me.clb_doublecheck.Location = New System.Drawing.Point(5, 18)
        Me.clb_doublecheck.Name = "clb_doublecheck"
        Me.clb_doublecheck.Size = New System.Drawing.Size(241, 75)
        Me.clb_doublecheck.TabIndex = 4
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
        Me._setupTrash.BackgroundImage = My.Resources.Resources.bin
        Me._setupTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupTrash.Controls.Add(Me.tabTrash)
        Me._setupTrash.Controls.Add(Me.btnTrashForever)
        Me._setupTrash.Controls.Add(Me.btnunTrash)
        Me._setupTrash.Controls.Add(Me.lbl_setupTrash)
        Me._setupTrash.Location = New System.Drawing.Point(4, 22)
        Me._setupTrash.Name = "_setupTrash"
        Me._setupTrash.Size = New System.Drawing.Size(493, 262)
        Me._setupTrash.TabIndex = 8
        Me._setupTrash.Text = "_setupTrash"
        Me._setupTrash.UseVisualStyleBackColor = True
        '
        'tabTrash
        '
        Me.tabTrash.Controls.Add(Me._tauschpartner)
        Me.tabTrash.Controls.Add(Me._palett)
        Me.tabTrash.Location = New System.Drawing.Point(3, 32)
        Me.tabTrash.Name = "tabTrash"
        Me.tabTrash.SelectedIndex = 0
        Me.tabTrash.Size = New System.Drawing.Size(411, 240)
        Me.tabTrash.TabIndex = 6
        '
        '_tauschpartner
        '
        Me._tauschpartner.Controls.Add(Me.grdTrashTauschpartner)
        Me._tauschpartner.Location = New System.Drawing.Point(4, 22)
        Me._tauschpartner.Name = "_tauschpartner"
        Me._tauschpartner.Padding = New System.Windows.Forms.Padding(3)
        Me._tauschpartner.Size = New System.Drawing.Size(403, 214)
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
        Me.grdTrashTauschpartner.Size = New System.Drawing.Size(397, 208)
        Me.grdTrashTauschpartner.TabIndex = 24
        '
        '_palett
        '
        Me._palett.Controls.Add(Me.grdTrashLadungstraeger)
        Me._palett.Location = New System.Drawing.Point(4, 22)
        Me._palett.Name = "_palett"
        Me._palett.Padding = New System.Windows.Forms.Padding(3)
        Me._palett.Size = New System.Drawing.Size(403, 214)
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
        Me.grdTrashLadungstraeger.Size = New System.Drawing.Size(397, 208)
        Me.grdTrashLadungstraeger.TabIndex = 23
        '
        'btnTrashForever
        '
        Me.btnTrashForever.Image = My.Resources.Resources.eraser
        Me.btnTrashForever.Location = New System.Drawing.Point(416, 89)
        Me.btnTrashForever.Name = "btnTrashForever"
        Me.btnTrashForever.Size = New System.Drawing.Size(70, 29)
        Me.btnTrashForever.TabIndex = 5
        Me.btnTrashForever.UseVisualStyleBackColor = True
        '
        'btnunTrash
        '
        Me.btnunTrash.Image = My.Resources.Resources.bin__arrow
        Me.btnunTrash.Location = New System.Drawing.Point(416, 54)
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
        '_setupAutonum
        '
        Me._setupAutonum.BackgroundImage = CType(resources.GetObject("_setupAutonum.BackgroundImage"), System.Drawing.Image)
        Me._setupAutonum.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupAutonum.Controls.Add(Me.btnunlocknextnum)
        Me._setupAutonum.Controls.Add(Me.lbl_numfield)
        Me._setupAutonum.Controls.Add(Me.lbl_nummask)
        Me._setupAutonum.Controls.Add(Me.lbl_nextnum)
        Me._setupAutonum.Controls.Add(Me.cb_numeditable)
        Me._setupAutonum.Controls.Add(Me.cb_numfield)
        Me._setupAutonum.Controls.Add(Me.tb_nummask)
        Me._setupAutonum.Controls.Add(Me.tb_nextnum)
        Me._setupAutonum.Controls.Add(Me.lbl_Autonum)
        Me._setupAutonum.Location = New System.Drawing.Point(4, 22)
        Me._setupAutonum.Name = "_setupAutonum"
        Me._setupAutonum.Size = New System.Drawing.Size(493, 262)
        Me._setupAutonum.TabIndex = 9
        Me._setupAutonum.Text = "_setupAutonum"
        Me._setupAutonum.UseVisualStyleBackColor = True
        '
        'btnunlocknextnum
        '
        Me.btnunlocknextnum.Image = My.Resources.Resources.lock_unlock
        Me.btnunlocknextnum.Location = New System.Drawing.Point(188, 34)
        Me.btnunlocknextnum.Name = "btnunlocknextnum"
        Me.btnunlocknextnum.Size = New System.Drawing.Size(70, 29)
        Me.btnunlocknextnum.TabIndex = 12
        Me.btnunlocknextnum.UseVisualStyleBackColor = True
        '
        'lbl_numfield
        '
        Me.lbl_numfield.Location = New System.Drawing.Point(10, 109)
        Me.lbl_numfield.Name = "lbl_numfield"
        Me.lbl_numfield.Size = New System.Drawing.Size(468, 13)
        Me.lbl_numfield.TabIndex = 11
        Me.lbl_numfield.Text = "lbl_numfield"
        '
        'lbl_nummask
        '
        Me.lbl_nummask.Location = New System.Drawing.Point(10, 66)
        Me.lbl_nummask.Name = "lbl_nummask"
        Me.lbl_nummask.Size = New System.Drawing.Size(468, 13)
        Me.lbl_nummask.TabIndex = 10
        Me.lbl_nummask.Text = "lbl_nummask"
        '
        'lbl_nextnum
        '
        Me.lbl_nextnum.Location = New System.Drawing.Point(10, 23)
        Me.lbl_nextnum.Name = "lbl_nextnum"
        Me.lbl_nextnum.Size = New System.Drawing.Size(468, 13)
        Me.lbl_nextnum.TabIndex = 9
        Me.lbl_nextnum.Text = "lbl_nextnum"
        '
        'cb_numeditable
        '
        Me.cb_numeditable.AutoSize = True
        Me.cb_numeditable.Location = New System.Drawing.Point(13, 158)
        Me.cb_numeditable.Name = "cb_numeditable"
        Me.cb_numeditable.Size = New System.Drawing.Size(101, 17)
        Me.cb_numeditable.TabIndex = 8
        Me.cb_numeditable.Text = "cb_numeditable"
        Me.cb_numeditable.UseVisualStyleBackColor = True
        '
        'cb_numfield
        '
        Me.cb_numfield.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_numfield.FormattingEnabled = True
        Me.cb_numfield.Location = New System.Drawing.Point(13, 125)
        Me.cb_numfield.Name = "cb_numfield"
        Me.cb_numfield.Size = New System.Drawing.Size(169, 21)
        Me.cb_numfield.TabIndex = 7
        '
        'tb_nummask
        '
        Me.tb_nummask.Location = New System.Drawing.Point(13, 82)
        Me.tb_nummask.Name = "tb_nummask"
        Me.tb_nummask.Size = New System.Drawing.Size(169, 20)
        Me.tb_nummask.TabIndex = 6
        '
        'tb_nextnum
        '
        Me.tb_nextnum.Enabled = False
        Me.tb_nextnum.Location = New System.Drawing.Point(13, 39)
        Me.tb_nextnum.Name = "tb_nextnum"
        Me.tb_nextnum.Size = New System.Drawing.Size(169, 20)
        Me.tb_nextnum.TabIndex = 5
        '
        'lbl_Autonum
        '
        Me.lbl_Autonum.AutoSize = True
        Me.lbl_Autonum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Autonum.Location = New System.Drawing.Point(23, 2)
        Me.lbl_Autonum.Name = "lbl_Autonum"
        Me.lbl_Autonum.Size = New System.Drawing.Size(76, 13)
        Me.lbl_Autonum.TabIndex = 4
        Me.lbl_Autonum.Text = "lbl_Autonum"
        '
        '_setupGroups
        '
        Me._setupGroups.BackgroundImage = My.Resources.Resources.paper_clip
        Me._setupGroups.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._setupGroups.Controls.Add(Me.btngrouping)
        Me._setupGroups.Controls.Add(Me.btnkillgroup)
        Me._setupGroups.Controls.Add(Me.btnaddgroup)
        Me._setupGroups.Controls.Add(Me.lbl_setupGroups)
        Me._setupGroups.Controls.Add(Me.tabGroups)
        Me._setupGroups.Location = New System.Drawing.Point(4, 22)
        Me._setupGroups.Name = "_setupGroups"
        Me._setupGroups.Size = New System.Drawing.Size(493, 262)
        Me._setupGroups.TabIndex = 10
        Me._setupGroups.Text = "_setupGroups"
        Me._setupGroups.UseVisualStyleBackColor = True
        '
        'btngrouping
        '
        Me.btngrouping.Image = My.Resources.Resources.paper_clip
        Me.btngrouping.Location = New System.Drawing.Point(416, 169)
        Me.btngrouping.Name = "btngrouping"
        Me.btngrouping.Size = New System.Drawing.Size(70, 29)
        Me.btngrouping.TabIndex = 36
        Me.btngrouping.UseVisualStyleBackColor = True
        '
        'btnkillgroup
        '
        Me.btnkillgroup.Image = My.Resources.Resources.paper_clip_minus
        Me.btnkillgroup.Location = New System.Drawing.Point(416, 89)
        Me.btnkillgroup.Name = "btnkillgroup"
        Me.btnkillgroup.Size = New System.Drawing.Size(70, 29)
        Me.btnkillgroup.TabIndex = 10
        Me.btnkillgroup.Tag = ""
        Me.btnkillgroup.UseVisualStyleBackColor = True
        '
        'btnaddgroup
        '
        Me.btnaddgroup.Image = My.Resources.Resources.paper_clip_plus
        Me.btnaddgroup.Location = New System.Drawing.Point(416, 54)
        Me.btnaddgroup.Name = "btnaddgroup"
        Me.btnaddgroup.Size = New System.Drawing.Size(70, 29)
        Me.btnaddgroup.TabIndex = 9
        Me.btnaddgroup.Tag = ""
        Me.btnaddgroup.UseVisualStyleBackColor = True
        '
        'lbl_setupGroups
        '
        Me.lbl_setupGroups.AutoSize = True
        Me.lbl_setupGroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_setupGroups.Location = New System.Drawing.Point(23, 2)
        Me.lbl_setupGroups.Name = "lbl_setupGroups"
        Me.lbl_setupGroups.Size = New System.Drawing.Size(98, 13)
        Me.lbl_setupGroups.TabIndex = 8
        Me.lbl_setupGroups.Text = "lbl_setupGroups"
        '
        'tabGroups
        '
        Me.tabGroups.Controls.Add(Me._tauschpartnergroup)
        Me.tabGroups.Controls.Add(Me._palettgroup)
        Me.tabGroups.Location = New System.Drawing.Point(3, 32)
        Me.tabGroups.Name = "tabGroups"
        Me.tabGroups.SelectedIndex = 0
        Me.tabGroups.Size = New System.Drawing.Size(411, 240)
        Me.tabGroups.TabIndex = 7
        '
        '_tauschpartnergroup
        '
        Me._tauschpartnergroup.Controls.Add(Me.grdGroupTP)
        Me._tauschpartnergroup.Location = New System.Drawing.Point(4, 22)
        Me._tauschpartnergroup.Name = "_tauschpartnergroup"
        Me._tauschpartnergroup.Padding = New System.Windows.Forms.Padding(3)
        Me._tauschpartnergroup.Size = New System.Drawing.Size(403, 214)
        Me._tauschpartnergroup.TabIndex = 0
        Me._tauschpartnergroup.Text = "_tauschpartnergroup"
        Me._tauschpartnergroup.UseVisualStyleBackColor = True
        '
        'grdGroupTP
        '
        Me.grdGroupTP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdGroupTP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGroupTP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGroupTP.Location = New System.Drawing.Point(3, 3)
        Me.grdGroupTP.Name = "grdGroupTP"
        Me.grdGroupTP.Size = New System.Drawing.Size(397, 208)
        Me.grdGroupTP.TabIndex = 24
        '
        '_palettgroup
        '
        Me._palettgroup.Controls.Add(Me.grdGroupLT)
        Me._palettgroup.Location = New System.Drawing.Point(4, 22)
        Me._palettgroup.Name = "_palettgroup"
        Me._palettgroup.Padding = New System.Windows.Forms.Padding(3)
        Me._palettgroup.Size = New System.Drawing.Size(403, 214)
        Me._palettgroup.TabIndex = 1
        Me._palettgroup.Text = "_palettgroup"
        Me._palettgroup.UseVisualStyleBackColor = True
        '
        'grdGroupLT
        '
        Me.grdGroupLT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdGroupLT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGroupLT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGroupLT.Location = New System.Drawing.Point(3, 3)
        Me.grdGroupLT.Name = "grdGroupLT"
        Me.grdGroupLT.Size = New System.Drawing.Size(397, 208)
        Me.grdGroupLT.TabIndex = 25
        '
        'btnexit
        '
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(612, 308)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(89, 46)
        Me.btnexit.TabIndex = 21
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.Location = New System.Drawing.Point(521, 308)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 46)
        Me.btnok.TabIndex = 20
        Me.btnok.UseVisualStyleBackColor = True
        '
        'SetupListFromTabControl1
        '
        Me.SetupListFromTabControl1.Location = New System.Drawing.Point(11, 12)
        Me.SetupListFromTabControl1.Name = "SetupListFromTabControl1"
        Me.SetupListFromTabControl1.Size = New System.Drawing.Size(181, 290)
        Me.SetupListFromTabControl1.TabIndex = 22
        '
        'frmEinstellungenDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 361)
        Me.Controls.Add(Me.SetupListFromTabControl1)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEinstellungenDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "_frmEinstellungenDB"
        Me.Panel1.ResumeLayout(False)
        Me.tabSetup.ResumeLayout(False)
        Me._setupDatabase.ResumeLayout(False)
        Me._setupDatabase.PerformLayout()
        CType(Me.tbDBIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me._setupUser.ResumeLayout(False)
        Me._setupUser.PerformLayout()
        Me._setupUserfields.ResumeLayout(False)
        Me._setupUserfields.PerformLayout()
        Me.TabUserfields.ResumeLayout(False)
        Me._userfield1.ResumeLayout(False)
        Me._userfield1.PerformLayout()
        Me.gbautofilltype_Userfield_1.ResumeLayout(False)
        Me._userfield2.ResumeLayout(False)
        Me._userfield2.PerformLayout()
        Me.gbautofilltype_Userfield_2.ResumeLayout(False)
        Me._userfield3.ResumeLayout(False)
        Me._userfield3.PerformLayout()
        Me.gbautofilltype_Userfield_3.ResumeLayout(False)
        Me._setupBuchung.ResumeLayout(False)
        Me._setupBuchung.PerformLayout()
        Me.gb_doublecheck.ResumeLayout(False)
        Me._setupTrash.ResumeLayout(False)
        Me._setupTrash.PerformLayout()
        Me.tabTrash.ResumeLayout(False)
        Me._tauschpartner.ResumeLayout(False)
        CType(Me.grdTrashTauschpartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me._palett.ResumeLayout(False)
        CType(Me.grdTrashLadungstraeger, System.ComponentModel.ISupportInitialize).EndInit()
        Me._setupAutonum.ResumeLayout(False)
        Me._setupAutonum.PerformLayout()
        Me._setupGroups.ResumeLayout(False)
        Me._setupGroups.PerformLayout()
        Me.tabGroups.ResumeLayout(False)
        Me._tauschpartnergroup.ResumeLayout(False)
        CType(Me.grdGroupTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me._palettgroup.ResumeLayout(False)
        CType(Me.grdGroupLT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
