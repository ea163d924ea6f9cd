<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDEMOHinweis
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDEMOHinweis))
        Me.tmrDEMOHinweis = New System.Windows.Forms.Timer(Me.components)
        Me.lblDEMOHinweis = New System.Windows.Forms.Label()
        Me.btnok = New System.Windows.Forms.Button()
        Me.pbDEMOwait = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'tmrDEMOHinweis
        '
        Me.tmrDEMOHinweis.Enabled = True
        '
        'lblDEMOHinweis
        '
        Me.lblDEMOHinweis.Location = New System.Drawing.Point(12, 9)
        Me.lblDEMOHinweis.Name = "lblDEMOHinweis"
        Me.lblDEMOHinweis.Size = New System.Drawing.Size(326, 75)
        Me.lblDEMOHinweis.TabIndex = 1
        Me.lblDEMOHinweis.Text = "lblDEMOHinweis"
        '
        'btnok
        '
        Me.btnok.Enabled = False
        Me.btnok.Image = CType(resources.GetObject("btnok.Image"), System.Drawing.Image)
        Me.btnok.Location = New System.Drawing.Point(249, 87)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 46)
        Me.btnok.TabIndex = 21
        Me.btnok.UseVisualStyleBackColor = True
        '
        'pbDEMOwait
        '
        Me.pbDEMOwait.Location = New System.Drawing.Point(15, 97)
        Me.pbDEMOwait.Name = "pbDEMOwait"
        Me.pbDEMOwait.Size = New System.Drawing.Size(217, 27)
        Me.pbDEMOwait.TabIndex = 22
        '
        'frmDEMOHinweis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 145)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbDEMOwait)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.lblDEMOHinweis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDEMOHinweis"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmDEMOHinweis"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrDEMOHinweis As System.Windows.Forms.Timer
    Friend WithEvents lblDEMOHinweis As System.Windows.Forms.Label
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents pbDEMOwait As System.Windows.Forms.ProgressBar
End Class
