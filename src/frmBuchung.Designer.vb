<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuchung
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
        Dim lbl_date As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuchung))
        Me.lbldp = New System.Windows.Forms.Label()
        Me.lbl_editorinfo = New System.Windows.Forms.Label()
        Me.lbl_creatorinfo = New System.Windows.Forms.Label()
        Me.lbl_editor = New System.Windows.Forms.Label()
        Me.lbl_creator = New System.Windows.Forms.Label()
        Me.gb_tp1 = New System.Windows.Forms.GroupBox()
        Me.btnchangetp1 = New System.Windows.Forms.Button()
        Me.lblTP1 = New System.Windows.Forms.Label()
        Me.gb_tp2 = New System.Windows.Forms.GroupBox()
        Me.btnchangetp2 = New System.Windows.Forms.Button()
        Me.lblTP2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.gb_buchungsinfo = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.dtpdatum = New System.Windows.Forms.DateTimePicker()
        Me.dtpzeit = New System.Windows.Forms.DateTimePicker()
        Me.lbl_belegnr = New System.Windows.Forms.Label()
        Me.tbbelegnr = New System.Windows.Forms.TextBox()
        Me.lbl_text = New System.Windows.Forms.Label()
        Me.tbtext = New System.Windows.Forms.TextBox()
        Me.lbluserfield1 = New System.Windows.Forms.Label()
        Me.cbuserfield1 = New System.Windows.Forms.ComboBox()
        Me.btnadduserlist_1 = New System.Windows.Forms.Button()
        Me.lbluserfield2 = New System.Windows.Forms.Label()
        Me.cbuserfield2 = New System.Windows.Forms.ComboBox()
        Me.btnadduserlist_2 = New System.Windows.Forms.Button()
        Me.lbluserfield3 = New System.Windows.Forms.Label()
        Me.cbuserfield3 = New System.Windows.Forms.ComboBox()
        Me.btnadduserlist_3 = New System.Windows.Forms.Button()
        Me.gb_bewegungen = New System.Windows.Forms.GroupBox()
        Me.grdBuchung = New System.Windows.Forms.DataGridView()
        Me.gbcontrols = New System.Windows.Forms.GroupBox()
        Me.cbnewlt = New System.Windows.Forms.ComboBox()
        Me.cbtbeleg = New System.Windows.Forms.CheckBox()
        Me.lbl_addpalett = New System.Windows.Forms.Label()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        lbl_date = New System.Windows.Forms.Label()
        Me.gb_tp1.SuspendLayout()
        Me.gb_tp2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.gb_buchungsinfo.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.gb_bewegungen.SuspendLayout()
        CType(Me.grdBuchung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbcontrols.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_date
        '
        lbl_date.Location = New System.Drawing.Point(9, 6)
        lbl_date.Name = "lbl_date"
        lbl_date.Size = New System.Drawing.Size(239, 20)
        lbl_date.TabIndex = 36
        lbl_date.Text = "lbl_date"
        lbl_date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldp
        '
        Me.lbldp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbldp.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldp.Location = New System.Drawing.Point(276, 62)
        Me.lbldp.Name = "lbldp"
        Me.lbldp.Size = New System.Drawing.Size(28, 94)
        Me.lbldp.TabIndex = 2
        Me.lbldp.Text = ":"
        '
        'lbl_editorinfo
        '
        Me.lbl_editorinfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_editorinfo.Location = New System.Drawing.Point(266, 35)
        Me.lbl_editorinfo.Name = "lbl_editorinfo"
        Me.lbl_editorinfo.Size = New System.Drawing.Size(285, 17)
        Me.lbl_editorinfo.TabIndex = 36
        Me.lbl_editorinfo.Text = "lbl_editorinfo"
        '
        'lbl_creatorinfo
        '
        Me.lbl_creatorinfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_creatorinfo.Location = New System.Drawing.Point(266, 9)
        Me.lbl_creatorinfo.Name = "lbl_creatorinfo"
        Me.lbl_creatorinfo.Size = New System.Drawing.Size(285, 17)
        Me.lbl_creatorinfo.TabIndex = 35
        Me.lbl_creatorinfo.Text = "lbl_creatorinfo"
        '
        'lbl_editor
        '
        Me.lbl_editor.Location = New System.Drawing.Point(13, 36)
        Me.lbl_editor.Name = "lbl_editor"
        Me.lbl_editor.Size = New System.Drawing.Size(234, 16)
        Me.lbl_editor.TabIndex = 34
        Me.lbl_editor.Text = "lbl_editor"
        '
        'lbl_creator
        '
        Me.lbl_creator.Location = New System.Drawing.Point(13, 10)
        Me.lbl_creator.Name = "lbl_creator"
        Me.lbl_creator.Size = New System.Drawing.Size(234, 20)
        Me.lbl_creator.TabIndex = 33
        Me.lbl_creator.Text = "lbl_creator"
        '
        'gb_tp1
        '
        Me.gb_tp1.Controls.Add(Me.btnchangetp1)
        Me.gb_tp1.Controls.Add(Me.lblTP1)
        Me.gb_tp1.Location = New System.Drawing.Point(13, 65)
        Me.gb_tp1.Name = "gb_tp1"
        Me.gb_tp1.Size = New System.Drawing.Size(247, 105)
        Me.gb_tp1.TabIndex = 38
        Me.gb_tp1.TabStop = False
        Me.gb_tp1.Text = "gb_tp1"
        '
        'btnchangetp1
        '
        Me.btnchangetp1.Image = My.Resources.Resources.building__arrow
        Me.btnchangetp1.Location = New System.Drawing.Point(210, 0)
        Me.btnchangetp1.Name = "btnchangetp1"
        Me.btnchangetp1.Size = New System.Drawing.Size(29, 29)
        Me.btnchangetp1.TabIndex = 51
        Me.btnchangetp1.UseVisualStyleBackColor = True
        '
        'lblTP1
        '
        Me.lblTP1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTP1.Location = New System.Drawing.Point(6, 16)
        Me.lblTP1.Name = "lblTP1"
        Me.lblTP1.Size = New System.Drawing.Size(233, 80)
        Me.lblTP1.TabIndex = 1
        '
        'gb_tp2
        '
        Me.gb_tp2.Controls.Add(Me.btnchangetp2)
        Me.gb_tp2.Controls.Add(Me.lblTP2)
        Me.gb_tp2.Location = New System.Drawing.Point(310, 65)
        Me.gb_tp2.Name = "gb_tp2"
        Me.gb_tp2.Size = New System.Drawing.Size(247, 105)
        Me.gb_tp2.TabIndex = 39
        Me.gb_tp2.TabStop = False
        Me.gb_tp2.Text = "gb_tp2"
        '
        'btnchangetp2
        '
        Me.btnchangetp2.Image = My.Resources.Resources.building__arrow
        Me.btnchangetp2.Location = New System.Drawing.Point(212, 0)
        Me.btnchangetp2.Name = "btnchangetp2"
        Me.btnchangetp2.Size = New System.Drawing.Size(29, 29)
        Me.btnchangetp2.TabIndex = 49
        Me.btnchangetp2.UseVisualStyleBackColor = True
        '
        'lblTP2
        '
        Me.lblTP2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTP2.Location = New System.Drawing.Point(6, 16)
        Me.lblTP2.Name = "lblTP2"
        Me.lblTP2.Size = New System.Drawing.Size(233, 80)
        Me.lblTP2.TabIndex = 2
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.gb_buchungsinfo)
        Me.FlowLayoutPanel2.Controls.Add(Me.gb_bewegungen)
        Me.FlowLayoutPanel2.Controls.Add(Me.gbcontrols)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(10, 173)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(550, 523)
        Me.FlowLayoutPanel2.TabIndex = 48
        '
        'gb_buchungsinfo
        '
        Me.gb_buchungsinfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gb_buchungsinfo.Controls.Add(Me.FlowLayoutPanel1)
        Me.gb_buchungsinfo.Location = New System.Drawing.Point(3, 3)
        Me.gb_buchungsinfo.Name = "gb_buchungsinfo"
        Me.gb_buchungsinfo.Size = New System.Drawing.Size(540, 215)
        Me.gb_buchungsinfo.TabIndex = 43
        Me.gb_buchungsinfo.TabStop = False
        Me.gb_buchungsinfo.Text = "gb_buchungsinfo"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(lbl_date)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpdatum)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpzeit)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_belegnr)
        Me.FlowLayoutPanel1.Controls.Add(Me.tbbelegnr)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_text)
        Me.FlowLayoutPanel1.Controls.Add(Me.tbtext)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbluserfield1)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbuserfield1)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnadduserlist_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbluserfield2)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbuserfield2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnadduserlist_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbluserfield3)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbuserfield3)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnadduserlist_3)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 0)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(531, 180)
        Me.FlowLayoutPanel1.TabIndex = 44
        '
        'dtpdatum
        '
        Me.dtpdatum.CustomFormat = ""
        Me.dtpdatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpdatum.Location = New System.Drawing.Point(254, 9)
        Me.dtpdatum.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpdatum.Name = "dtpdatum"
        Me.dtpdatum.Size = New System.Drawing.Size(131, 20)
        Me.dtpdatum.TabIndex = 0
        '
        'dtpzeit
        '
        Me.dtpzeit.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpzeit.Location = New System.Drawing.Point(391, 9)
        Me.dtpzeit.Name = "dtpzeit"
        Me.dtpzeit.ShowUpDown = True
        Me.dtpzeit.Size = New System.Drawing.Size(131, 20)
        Me.dtpzeit.TabIndex = 1
        '
        'lbl_belegnr
        '
        Me.lbl_belegnr.Location = New System.Drawing.Point(9, 32)
        Me.lbl_belegnr.Name = "lbl_belegnr"
        Me.lbl_belegnr.Size = New System.Drawing.Size(239, 20)
        Me.lbl_belegnr.TabIndex = 35
        Me.lbl_belegnr.Text = "lbl_belegnr"
        Me.lbl_belegnr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbbelegnr
        '
        Me.tbbelegnr.Location = New System.Drawing.Point(254, 35)
        Me.tbbelegnr.Name = "tbbelegnr"
        Me.tbbelegnr.Size = New System.Drawing.Size(265, 20)
        Me.tbbelegnr.TabIndex = 1
        Me.tbbelegnr.Tag = ""
        '
        'lbl_text
        '
        Me.lbl_text.Location = New System.Drawing.Point(9, 58)
        Me.lbl_text.Name = "lbl_text"
        Me.lbl_text.Size = New System.Drawing.Size(239, 20)
        Me.lbl_text.TabIndex = 43
        Me.lbl_text.Text = "lbl_text"
        Me.lbl_text.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbtext
        '
        Me.tbtext.Location = New System.Drawing.Point(254, 61)
        Me.tbtext.Name = "tbtext"
        Me.tbtext.Size = New System.Drawing.Size(265, 20)
        Me.tbtext.TabIndex = 2
        Me.tbtext.Tag = ""
        '
        'lbluserfield1
        '
        Me.lbluserfield1.Location = New System.Drawing.Point(9, 84)
        Me.lbluserfield1.Name = "lbluserfield1"
        Me.lbluserfield1.Size = New System.Drawing.Size(239, 20)
        Me.lbluserfield1.TabIndex = 45
        Me.lbluserfield1.Text = "lbluserfield1"
        Me.lbluserfield1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbuserfield1
        '
        Me.cbuserfield1.FormattingEnabled = True
        Me.cbuserfield1.Location = New System.Drawing.Point(254, 87)
        Me.cbuserfield1.Name = "cbuserfield1"
        Me.cbuserfield1.Size = New System.Drawing.Size(230, 21)
        Me.cbuserfield1.TabIndex = 3
        Me.cbuserfield1.Tag = ""
        '
        'btnadduserlist_1
        '
        Me.btnadduserlist_1.Enabled = False
        Me.btnadduserlist_1.Image = My.Resources.Resources.book__plus
        Me.btnadduserlist_1.Location = New System.Drawing.Point(490, 87)
        Me.btnadduserlist_1.Name = "btnadduserlist_1"
        Me.btnadduserlist_1.Size = New System.Drawing.Size(29, 26)
        Me.btnadduserlist_1.TabIndex = 50
        Me.btnadduserlist_1.UseVisualStyleBackColor = True
        '
        'lbluserfield2
        '
        Me.lbluserfield2.Location = New System.Drawing.Point(9, 116)
        Me.lbluserfield2.Name = "lbluserfield2"
        Me.lbluserfield2.Size = New System.Drawing.Size(239, 20)
        Me.lbluserfield2.TabIndex = 46
        Me.lbluserfield2.Text = "lbluserfield2"
        Me.lbluserfield2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbuserfield2
        '
        Me.cbuserfield2.FormattingEnabled = True
        Me.cbuserfield2.Location = New System.Drawing.Point(254, 119)
        Me.cbuserfield2.Name = "cbuserfield2"
        Me.cbuserfield2.Size = New System.Drawing.Size(230, 21)
        Me.cbuserfield2.TabIndex = 4
        Me.cbuserfield2.Tag = ""
        '
        'btnadduserlist_2
        '
        Me.btnadduserlist_2.Enabled = False
        Me.btnadduserlist_2.Image = My.Resources.Resources.book__plus
        Me.btnadduserlist_2.Location = New System.Drawing.Point(490, 119)
        Me.btnadduserlist_2.Name = "btnadduserlist_2"
        Me.btnadduserlist_2.Size = New System.Drawing.Size(29, 26)
        Me.btnadduserlist_2.TabIndex = 51
        Me.btnadduserlist_2.UseVisualStyleBackColor = True
        '
        'lbluserfield3
        '
        Me.lbluserfield3.Location = New System.Drawing.Point(9, 148)
        Me.lbluserfield3.Name = "lbluserfield3"
        Me.lbluserfield3.Size = New System.Drawing.Size(239, 20)
        Me.lbluserfield3.TabIndex = 47
        Me.lbluserfield3.Text = "lbluserfield3"
        Me.lbluserfield3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbuserfield3
        '
        Me.cbuserfield3.FormattingEnabled = True
        Me.cbuserfield3.Location = New System.Drawing.Point(254, 151)
        Me.cbuserfield3.Name = "cbuserfield3"
        Me.cbuserfield3.Size = New System.Drawing.Size(230, 21)
        Me.cbuserfield3.TabIndex = 5
        Me.cbuserfield3.Tag = ""
        '
        'btnadduserlist_3
        '
        Me.btnadduserlist_3.Enabled = False
        Me.btnadduserlist_3.Image = My.Resources.Resources.book__plus
        Me.btnadduserlist_3.Location = New System.Drawing.Point(490, 151)
        Me.btnadduserlist_3.Name = "btnadduserlist_3"
        Me.btnadduserlist_3.Size = New System.Drawing.Size(29, 26)
        Me.btnadduserlist_3.TabIndex = 52
        Me.btnadduserlist_3.UseVisualStyleBackColor = True
        '
        'gb_bewegungen
        '
        Me.gb_bewegungen.Controls.Add(Me.grdBuchung)
        Me.gb_bewegungen.Location = New System.Drawing.Point(3, 224)
        Me.gb_bewegungen.Name = "gb_bewegungen"
        Me.gb_bewegungen.Size = New System.Drawing.Size(544, 213)
        Me.gb_bewegungen.TabIndex = 44
        Me.gb_bewegungen.TabStop = False
        Me.gb_bewegungen.Text = "gb_bewegungen"
        '
        'grdBuchung
        '
        Me.grdBuchung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdBuchung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBuchung.Location = New System.Drawing.Point(10, 19)
        Me.grdBuchung.Name = "grdBuchung"
        Me.grdBuchung.Size = New System.Drawing.Size(519, 181)
        Me.grdBuchung.TabIndex = 6
        '
        'gbcontrols
        '
        Me.gbcontrols.Controls.Add(Me.cbnewlt)
        Me.gbcontrols.Controls.Add(Me.cbtbeleg)
        Me.gbcontrols.Controls.Add(Me.lbl_addpalett)
        Me.gbcontrols.Controls.Add(Me.btnexit)
        Me.gbcontrols.Controls.Add(Me.btnok)
        Me.gbcontrols.Location = New System.Drawing.Point(3, 443)
        Me.gbcontrols.Name = "gbcontrols"
        Me.gbcontrols.Size = New System.Drawing.Size(544, 77)
        Me.gbcontrols.TabIndex = 46
        Me.gbcontrols.TabStop = False
        '
        'cbnewlt
        '
        Me.cbnewlt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbnewlt.FormattingEnabled = True
        Me.cbnewlt.Location = New System.Drawing.Point(10, 33)
        Me.cbnewlt.Name = "cbnewlt"
        Me.cbnewlt.Size = New System.Drawing.Size(129, 21)
        Me.cbnewlt.TabIndex = 9
        '
        'cbtbeleg
        '
        Me.cbtbeleg.Image = My.Resources.Resources.printer
        Me.cbtbeleg.Location = New System.Drawing.Point(267, 27)
        Me.cbtbeleg.Name = "cbtbeleg"
        Me.cbtbeleg.Size = New System.Drawing.Size(72, 32)
        Me.cbtbeleg.TabIndex = 48
        Me.cbtbeleg.UseVisualStyleBackColor = True
        '
        'lbl_addpalett
        '
        Me.lbl_addpalett.Location = New System.Drawing.Point(6, 16)
        Me.lbl_addpalett.Name = "lbl_addpalett"
        Me.lbl_addpalett.Size = New System.Drawing.Size(184, 20)
        Me.lbl_addpalett.TabIndex = 47
        Me.lbl_addpalett.Text = "lbl_addpalett"
        '
        'btnexit
        '
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(440, 19)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(89, 46)
        Me.btnexit.TabIndex = 8
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.Location = New System.Drawing.Point(345, 19)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 46)
        Me.btnok.TabIndex = 7
        Me.btnok.UseVisualStyleBackColor = True
        '
        'frmBuchung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(569, 715)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.gb_tp2)
        Me.Controls.Add(Me.gb_tp1)
        Me.Controls.Add(Me.lbl_editorinfo)
        Me.Controls.Add(Me.lbl_creatorinfo)
        Me.Controls.Add(Me.lbl_editor)
        Me.Controls.Add(Me.lbl_creator)
        Me.Controls.Add(Me.lbldp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuchung"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmBuchung"
        Me.gb_tp1.ResumeLayout(False)
        Me.gb_tp2.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.gb_buchungsinfo.ResumeLayout(False)
        Me.gb_buchungsinfo.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.gb_bewegungen.ResumeLayout(False)
        CType(Me.grdBuchung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbcontrols.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbldp As System.Windows.Forms.Label
    Friend WithEvents lbl_editorinfo As System.Windows.Forms.Label
    Friend WithEvents lbl_creatorinfo As System.Windows.Forms.Label
    Friend WithEvents lbl_editor As System.Windows.Forms.Label
    Friend WithEvents lbl_creator As System.Windows.Forms.Label
    Friend WithEvents gb_tp1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTP1 As System.Windows.Forms.Label
    Friend WithEvents gb_tp2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTP2 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents gb_buchungsinfo As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents dtpdatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_belegnr As System.Windows.Forms.Label
    Friend WithEvents tbbelegnr As System.Windows.Forms.TextBox
    Friend WithEvents lbl_text As System.Windows.Forms.Label
    Friend WithEvents tbtext As System.Windows.Forms.TextBox
    Friend WithEvents lbluserfield3 As System.Windows.Forms.Label
    Friend WithEvents cbuserfield3 As System.Windows.Forms.ComboBox
    Friend WithEvents lbluserfield2 As System.Windows.Forms.Label
    Friend WithEvents cbuserfield2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbluserfield1 As System.Windows.Forms.Label
    Friend WithEvents cbuserfield1 As System.Windows.Forms.ComboBox
    Friend WithEvents gb_bewegungen As System.Windows.Forms.GroupBox
    Friend WithEvents grdBuchung As System.Windows.Forms.DataGridView
    Friend WithEvents gbcontrols As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_addpalett As System.Windows.Forms.Label
    Friend WithEvents cbnewlt As System.Windows.Forms.ComboBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents cbtbeleg As System.Windows.Forms.CheckBox
    Friend WithEvents dtpzeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnchangetp2 As System.Windows.Forms.Button
    Friend WithEvents btnchangetp1 As System.Windows.Forms.Button
    Friend WithEvents btnadduserlist_1 As System.Windows.Forms.Button
    Friend WithEvents btnadduserlist_2 As System.Windows.Forms.Button
    Friend WithEvents btnadduserlist_3 As System.Windows.Forms.Button
End Class
