<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lTitle = New System.Windows.Forms.Label
        Me.lVersion = New System.Windows.Forms.Label
        Me.bOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lTitle
        '
        Me.lTitle.AutoSize = True
        Me.lTitle.Location = New System.Drawing.Point(12, 15)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(0, 13)
        Me.lTitle.TabIndex = 0
        '
        'lVersion
        '
        Me.lVersion.AutoSize = True
        Me.lVersion.Location = New System.Drawing.Point(12, 40)
        Me.lVersion.Name = "lVersion"
        Me.lVersion.Size = New System.Drawing.Size(0, 13)
        Me.lVersion.TabIndex = 1
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(197, 70)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 2
        Me.bOK.Text = "OK"
        '
        'About
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 105)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.lVersion)
        Me.Controls.Add(Me.lTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents lVersion As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button

End Class
