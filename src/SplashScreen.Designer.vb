<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
    Friend WithEvents Version As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DetailsLayoutPanel As System.Windows.Forms.TableLayoutPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DetailsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.llblMail = New System.Windows.Forms.LinkLabel()
        Me.Version = New System.Windows.Forms.Label()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.llblWeb = New System.Windows.Forms.LinkLabel()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.llblInfo2 = New System.Windows.Forms.LinkLabel()
        Me.lblLicence = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.MainLayoutPanel.SuspendLayout()
        Me.DetailsLayoutPanel.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MainLayoutPanel.ColumnCount = 1
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 320.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainLayoutPanel.Controls.Add(Me.DetailsLayoutPanel, 0, 1)
        Me.MainLayoutPanel.Controls.Add(Me.picLogo, 0, 0)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Name = "MainLayoutPanel"
        Me.MainLayoutPanel.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(562, 289)
        Me.MainLayoutPanel.TabIndex = 0
        '
        'DetailsLayoutPanel
        '
        Me.DetailsLayoutPanel.BackColor = System.Drawing.Color.Transparent
        Me.DetailsLayoutPanel.ColumnCount = 2
        Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.DetailsLayoutPanel.Controls.Add(Me.llblMail, 0, 10)
        Me.DetailsLayoutPanel.Controls.Add(Me.Version, 0, 0)
        Me.DetailsLayoutPanel.Controls.Add(Me.Copyright, 0, 1)
        Me.DetailsLayoutPanel.Controls.Add(Me.llblWeb, 0, 9)
        Me.DetailsLayoutPanel.Controls.Add(Me.lblAuthor, 0, 3)
        Me.DetailsLayoutPanel.Controls.Add(Me.lblInfo1, 1, 9)
        Me.DetailsLayoutPanel.Controls.Add(Me.llblInfo2, 1, 10)
        Me.DetailsLayoutPanel.Controls.Add(Me.lblLicence, 1, 3)
        Me.DetailsLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsLayoutPanel.Location = New System.Drawing.Point(13, 121)
        Me.DetailsLayoutPanel.Name = "DetailsLayoutPanel"
        Me.DetailsLayoutPanel.RowCount = 11
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.DetailsLayoutPanel.Size = New System.Drawing.Size(536, 165)
        Me.DetailsLayoutPanel.TabIndex = 1
        '
        'llblMail
        '
        Me.llblMail.AutoSize = True
        Me.llblMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblMail.Location = New System.Drawing.Point(3, 140)
        Me.llblMail.Name = "llblMail"
        Me.llblMail.Size = New System.Drawing.Size(262, 25)
        Me.llblMail.TabIndex = 9
        Me.llblMail.TabStop = True
        Me.llblMail.Text = "llblMail"
        '
        'Version
        '
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.DetailsLayoutPanel.SetColumnSpan(Me.Version, 2)
        Me.Version.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.Location = New System.Drawing.Point(3, 0)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(530, 14)
        Me.Version.TabIndex = 1
        Me.Version.Text = "Version"
        '
        'Copyright
        '
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.DetailsLayoutPanel.SetColumnSpan(Me.Copyright, 2)
        Me.Copyright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.Location = New System.Drawing.Point(3, 14)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(530, 14)
        Me.Copyright.TabIndex = 2
        Me.Copyright.Text = "Copyright"
        '
        'llblWeb
        '
        Me.llblWeb.AutoSize = True
        Me.llblWeb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblWeb.Location = New System.Drawing.Point(3, 126)
        Me.llblWeb.Name = "llblWeb"
        Me.llblWeb.Size = New System.Drawing.Size(262, 14)
        Me.llblWeb.TabIndex = 8
        Me.llblWeb.TabStop = True
        Me.llblWeb.Text = "llblWeb"
        '
        'lblAuthor
        '
        Me.lblAuthor.AutoSize = True
        Me.lblAuthor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAuthor.Location = New System.Drawing.Point(3, 42)
        Me.lblAuthor.Name = "lblAuthor"
        Me.DetailsLayoutPanel.SetRowSpan(Me.lblAuthor, 6)
        Me.lblAuthor.Size = New System.Drawing.Size(262, 84)
        Me.lblAuthor.TabIndex = 3
        Me.lblAuthor.Text = "lblAuthor"
        '
        'lblInfo1
        '
        Me.lblInfo1.AutoSize = True
        Me.lblInfo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo1.Location = New System.Drawing.Point(271, 126)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(262, 14)
        Me.lblInfo1.TabIndex = 12
        Me.lblInfo1.Text = "lblInfo1"
        Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'llblInfo2
        '
        Me.llblInfo2.AutoSize = True
        Me.llblInfo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblInfo2.Location = New System.Drawing.Point(271, 140)
        Me.llblInfo2.Name = "llblInfo2"
        Me.llblInfo2.Size = New System.Drawing.Size(262, 25)
        Me.llblInfo2.TabIndex = 11
        Me.llblInfo2.TabStop = True
        Me.llblInfo2.Text = "llblInfo2"
        Me.llblInfo2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLicence
        '
        Me.lblLicence.AutoSize = True
        Me.lblLicence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLicence.Location = New System.Drawing.Point(271, 42)
        Me.lblLicence.Name = "lblLicence"
        Me.DetailsLayoutPanel.SetRowSpan(Me.lblLicence, 5)
        Me.lblLicence.Size = New System.Drawing.Size(262, 70)
        Me.lblLicence.TabIndex = 13
        Me.lblLicence.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picLogo
        '
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(13, 15)
        Me.picLogo.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(536, 100)
        Me.picLogo.TabIndex = 2
        Me.picLogo.TabStop = False
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 289)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.DetailsLayoutPanel.ResumeLayout(False)
        Me.DetailsLayoutPanel.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents llblMail As System.Windows.Forms.LinkLabel
    Friend WithEvents llblWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents llblInfo2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblLicence As System.Windows.Forms.Label
End Class
