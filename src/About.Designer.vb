<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.lVersion = New System.Windows.Forms.Label()
        Me.lAboutMessage = New System.Windows.Forms.Label()
        Me.bOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lVersion
        '
        Me.lVersion.AutoSize = True
        Me.lVersion.Location = New System.Drawing.Point(12, 15)
        Me.lVersion.Name = "lVersion"
        Me.lVersion.Size = New System.Drawing.Size(0, 13)
        Me.lVersion.TabIndex = 0
        '
        'lAboutMessage
        '
        Me.lAboutMessage.Location = New System.Drawing.Point(12, 40)
        Me.lAboutMessage.Name = "lAboutMessage"
        Me.lAboutMessage.Size = New System.Drawing.Size(376, 90)
        Me.lAboutMessage.TabIndex = 1
        '
        'bOk
        '
        Me.bOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOk.Location = New System.Drawing.Point(313, 140)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(75, 23)
        Me.bOk.TabIndex = 2
        Me.bOk.Text = "OK"
        Me.bOk.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AcceptButton = Me.bOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 175)
        Me.Controls.Add(Me.bOk)
        Me.Controls.Add(Me.lAboutMessage)
        Me.Controls.Add(Me.lVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About XPVTEST"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lVersion As System.Windows.Forms.Label
    Friend WithEvents lAboutMessage As System.Windows.Forms.Label
    Friend WithEvents bOk As System.Windows.Forms.Button
End Class
