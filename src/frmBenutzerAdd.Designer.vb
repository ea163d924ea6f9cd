<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenutzerAdd
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBenutzerAdd))
        Me.lbl_adduserpassword = New System.Windows.Forms.Label()
        Me.lbl_addusername = New System.Windows.Forms.Label()
        Me.tbpassword = New System.Windows.Forms.TextBox()
        Me.tbusername = New System.Windows.Forms.TextBox()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_adduserpassword
        '
        Me.lbl_adduserpassword.Location = New System.Drawing.Point(11, 38)
        Me.lbl_adduserpassword.Name = "lbl_adduserpassword"
        Me.lbl_adduserpassword.Size = New System.Drawing.Size(104, 13)
        Me.lbl_adduserpassword.TabIndex = 26
        Me.lbl_adduserpassword.Tag = ""
        Me.lbl_adduserpassword.Text = "lbl_adduserpassword"
        '
        'lbl_addusername
        '
        Me.lbl_addusername.Location = New System.Drawing.Point(11, 12)
        Me.lbl_addusername.Name = "lbl_addusername"
        Me.lbl_addusername.Size = New System.Drawing.Size(104, 13)
        Me.lbl_addusername.TabIndex = 25
        Me.lbl_addusername.Tag = ""
        Me.lbl_addusername.Text = "lbl_addusername"
        '
        'tbpassword
        '
        Me.tbpassword.Location = New System.Drawing.Point(122, 38)
        Me.tbpassword.Name = "tbpassword"
        Me.tbpassword.Size = New System.Drawing.Size(155, 20)
        Me.tbpassword.TabIndex = 24
        '
        'tbusername
        '
        Me.tbusername.Location = New System.Drawing.Point(122, 12)
        Me.tbusername.Name = "tbusername"
        Me.tbusername.Size = New System.Drawing.Size(155, 20)
        Me.tbusername.TabIndex = 23
        '
        'btnexit
        '
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(185, 99)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(89, 46)
        Me.btnexit.TabIndex = 28
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.Location = New System.Drawing.Point(90, 99)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 46)
        Me.btnok.TabIndex = 27
        Me.btnok.UseVisualStyleBackColor = True
        '
        'frmBenutzerAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 157)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.lbl_adduserpassword)
        Me.Controls.Add(Me.lbl_addusername)
        Me.Controls.Add(Me.tbpassword)
        Me.Controls.Add(Me.tbusername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBenutzerAdd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmBenutzerAdd"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_adduserpassword As System.Windows.Forms.Label
    Friend WithEvents lbl_addusername As System.Windows.Forms.Label
    Friend WithEvents tbpassword As System.Windows.Forms.TextBox
    Friend WithEvents tbusername As System.Windows.Forms.TextBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
End Class
