<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.lbl_loginpassword = New System.Windows.Forms.Label()
        Me.lbl_loginusername = New System.Windows.Forms.Label()
        Me.tbloginpassword = New System.Windows.Forms.TextBox()
        Me.tbloginusername = New System.Windows.Forms.TextBox()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.cb_adminlogin = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lbl_loginpassword
        '
        Me.lbl_loginpassword.Location = New System.Drawing.Point(12, 105)
        Me.lbl_loginpassword.Name = "lbl_loginpassword"
        Me.lbl_loginpassword.Size = New System.Drawing.Size(184, 13)
        Me.lbl_loginpassword.TabIndex = 27
        Me.lbl_loginpassword.Tag = ""
        Me.lbl_loginpassword.Text = "lbl_loginpassword"
        '
        'lbl_loginusername
        '
        Me.lbl_loginusername.Location = New System.Drawing.Point(12, 56)
        Me.lbl_loginusername.Name = "lbl_loginusername"
        Me.lbl_loginusername.Size = New System.Drawing.Size(184, 13)
        Me.lbl_loginusername.TabIndex = 26
        Me.lbl_loginusername.Tag = ""
        Me.lbl_loginusername.Text = "lbl_loginusername"
        '
        'tbloginpassword
        '
        Me.tbloginpassword.Location = New System.Drawing.Point(12, 121)
        Me.tbloginpassword.Name = "tbloginpassword"
        Me.tbloginpassword.Size = New System.Drawing.Size(239, 20)
        Me.tbloginpassword.TabIndex = 25
        Me.tbloginpassword.UseSystemPasswordChar = True
        '
        'tbloginusername
        '
        Me.tbloginusername.Location = New System.Drawing.Point(12, 72)
        Me.tbloginusername.Name = "tbloginusername"
        Me.tbloginusername.Size = New System.Drawing.Size(239, 20)
        Me.tbloginusername.TabIndex = 24
        '
        'btnexit
        '
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(162, 153)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(89, 46)
        Me.btnexit.TabIndex = 29
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.Location = New System.Drawing.Point(67, 153)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 46)
        Me.btnok.TabIndex = 28
        Me.btnok.UseVisualStyleBackColor = True
        '
        'cb_adminlogin
        '
        Me.cb_adminlogin.AutoSize = True
        Me.cb_adminlogin.Location = New System.Drawing.Point(12, 12)
        Me.cb_adminlogin.Name = "cb_adminlogin"
        Me.cb_adminlogin.Size = New System.Drawing.Size(94, 17)
        Me.cb_adminlogin.TabIndex = 30
        Me.cb_adminlogin.Text = "cb_adminlogin"
        Me.cb_adminlogin.UseVisualStyleBackColor = True
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(263, 211)
        Me.Controls.Add(Me.cb_adminlogin)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.lbl_loginpassword)
        Me.Controls.Add(Me.lbl_loginusername)
        Me.Controls.Add(Me.tbloginpassword)
        Me.Controls.Add(Me.tbloginusername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "_frmLogin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_loginpassword As System.Windows.Forms.Label
    Friend WithEvents lbl_loginusername As System.Windows.Forms.Label
    Friend WithEvents tbloginpassword As System.Windows.Forms.TextBox
    Friend WithEvents tbloginusername As System.Windows.Forms.TextBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents cb_adminlogin As System.Windows.Forms.CheckBox
End Class
