<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.NameLab = New System.Windows.Forms.Label()
        Me.VersionLab = New System.Windows.Forms.Label()
        Me.DateLab = New System.Windows.Forms.Label()
        Me.OKBut = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'NameLab
        '
        Me.NameLab.AutoSize = True
        Me.NameLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLab.Location = New System.Drawing.Point(12, 15)
        Me.NameLab.Name = "NameLab"
        Me.NameLab.Size = New System.Drawing.Size(0, 16)
        Me.NameLab.TabIndex = 0
        '
        'VersionLab
        '
        Me.VersionLab.AutoSize = True
        Me.VersionLab.Location = New System.Drawing.Point(12, 42)
        Me.VersionLab.Name = "VersionLab"
        Me.VersionLab.Size = New System.Drawing.Size(0, 13)
        Me.VersionLab.TabIndex = 1
        '
        'DateLab
        '
        Me.DateLab.AutoSize = True
        Me.DateLab.Location = New System.Drawing.Point(12, 64)
        Me.DateLab.Name = "DateLab"
        Me.DateLab.Size = New System.Drawing.Size(0, 13)
        Me.DateLab.TabIndex = 2
        '
        'OKBut
        '
        Me.OKBut.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKBut.Location = New System.Drawing.Point(197, 92)
        Me.OKBut.Name = "OKBut"
        Me.OKBut.Size = New System.Drawing.Size(75, 23)
        Me.OKBut.TabIndex = 3
        Me.OKBut.Text = "OK"
        Me.OKBut.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AcceptButton = Me.OKBut
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 127)
        Me.Controls.Add(Me.OKBut)
        Me.Controls.Add(Me.DateLab)
        Me.Controls.Add(Me.VersionLab)
        Me.Controls.Add(Me.NameLab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NameLab As Label
    Friend WithEvents VersionLab As Label
    Friend WithEvents DateLab As Label
    Friend WithEvents OKBut As Button
End Class
