<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupListFromTabControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lstEinstellungen = New System.Windows.Forms.DataGridView()
        CType(Me.lstEinstellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstEinstellungen
        '
        Me.lstEinstellungen.AllowUserToAddRows = False
        Me.lstEinstellungen.AllowUserToDeleteRows = False
        Me.lstEinstellungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstEinstellungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstEinstellungen.Location = New System.Drawing.Point(0, 0)
        Me.lstEinstellungen.MultiSelect = False
        Me.lstEinstellungen.Name = "lstEinstellungen"
        Me.lstEinstellungen.ReadOnly = True
        Me.lstEinstellungen.Size = New System.Drawing.Size(176, 200)
        Me.lstEinstellungen.TabIndex = 23
        '
        'SetupListFromTabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lstEinstellungen)
        Me.Name = "SetupListFromTabControl"
        Me.Size = New System.Drawing.Size(176, 200)
        CType(Me.lstEinstellungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstEinstellungen As System.Windows.Forms.DataGridView

End Class
