<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUSBInformation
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
        Me.lConnection = New System.Windows.Forms.Label()
        Me.lDataRate = New System.Windows.Forms.Label()
        Me.bOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lConnection
        '
        Me.lConnection.AutoSize = True
        Me.lConnection.Location = New System.Drawing.Point(12, 15)
        Me.lConnection.Name = "lConnection"
        Me.lConnection.Size = New System.Drawing.Size(0, 13)
        Me.lConnection.TabIndex = 0
        '
        'lDataRate
        '
        Me.lDataRate.Location = New System.Drawing.Point(12, 40)
        Me.lDataRate.Name = "lDataRate"
        Me.lDataRate.Size = New System.Drawing.Size(376, 20)
        Me.lDataRate.TabIndex = 1
        '
        'bOk
        '
        Me.bOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOk.Location = New System.Drawing.Point(313, 70)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(75, 23)
        Me.bOk.TabIndex = 2
        Me.bOk.Text = "OK"
        Me.bOk.UseVisualStyleBackColor = True
        '
        'frmUSBInformation
        '
        Me.AcceptButton = Me.bOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 105)
        Me.Controls.Add(Me.bOk)
        Me.Controls.Add(Me.lDataRate)
        Me.Controls.Add(Me.lConnection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUSBInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About USB"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lConnection As System.Windows.Forms.Label
    Friend WithEvents lDataRate As System.Windows.Forms.Label
    Friend WithEvents bOk As System.Windows.Forms.Button
End Class
