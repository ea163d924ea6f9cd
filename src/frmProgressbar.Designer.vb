<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgressbar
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
    Me.pic_Progress = New System.Windows.Forms.PictureBox()
    CType(Me.pic_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pic_Progress
    '
    Me.pic_Progress.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pic_Progress.Location = New System.Drawing.Point(0, 0)
    Me.pic_Progress.Name = "pic_Progress"
    Me.pic_Progress.Size = New System.Drawing.Size(284, 34)
    Me.pic_Progress.TabIndex = 0
    Me.pic_Progress.TabStop = False
    '
    'frmProgressbar
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(284, 34)
    Me.Controls.Add(Me.pic_Progress)
    Me.MaximizeBox = False
    Me.MaximumSize = New System.Drawing.Size(300, 72)
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(300, 72)
    Me.Name = "frmProgressbar"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "_frmProgress"
    CType(Me.pic_Progress, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pic_Progress As System.Windows.Forms.PictureBox
End Class
