<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoggingWindow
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
        Me.rtbErrors = New System.Windows.Forms.RichTextBox()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.cbDataType = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'rtbErrors
        '
        Me.rtbErrors.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbErrors.Location = New System.Drawing.Point(12, 12)
        Me.rtbErrors.Name = "rtbErrors"
        Me.rtbErrors.Size = New System.Drawing.Size(403, 243)
        Me.rtbErrors.TabIndex = 0
        Me.rtbErrors.Text = ""
        '
        'bCancel
        '
        Me.bCancel.Location = New System.Drawing.Point(340, 261)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 1
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'cbDataType
        '
        Me.cbDataType.AutoSize = True
        Me.cbDataType.Location = New System.Drawing.Point(22, 276)
        Me.cbDataType.Name = "cbDataType"
        Me.cbDataType.Size = New System.Drawing.Size(97, 17)
        Me.cbDataType.TabIndex = 2
        Me.cbDataType.Text = "Show raw data"
        Me.cbDataType.UseVisualStyleBackColor = True
        '
        'frmLoggingWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbDataType)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.rtbErrors)
        Me.Name = "frmLoggingWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bad Sample Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtbErrors As System.Windows.Forms.RichTextBox
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cbDataType As System.Windows.Forms.CheckBox
End Class
