<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemParameters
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbTreadmillVersion5 = New System.Windows.Forms.TextBox
        Me.tbPlatformVersion5 = New System.Windows.Forms.TextBox
        Me.tbTreadmillVersion4 = New System.Windows.Forms.TextBox
        Me.tbPlatformVersion4 = New System.Windows.Forms.TextBox
        Me.tbTreadmillVersion3 = New System.Windows.Forms.TextBox
        Me.tbPlatformVersion3 = New System.Windows.Forms.TextBox
        Me.tbTreadmillVersion2 = New System.Windows.Forms.TextBox
        Me.tbPlatformVersion2 = New System.Windows.Forms.TextBox
        Me.tbTreadmillVersion1 = New System.Windows.Forms.TextBox
        Me.tbPlatformVersion1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbModel5 = New System.Windows.Forms.TextBox
        Me.tbModel4 = New System.Windows.Forms.TextBox
        Me.tbModel3 = New System.Windows.Forms.TextBox
        Me.tbModel2 = New System.Windows.Forms.TextBox
        Me.tbModel1 = New System.Windows.Forms.TextBox
        Me.tbManufacturer5 = New System.Windows.Forms.TextBox
        Me.tbManufacturer4 = New System.Windows.Forms.TextBox
        Me.tbManufacturer3 = New System.Windows.Forms.TextBox
        Me.tbManufacturer2 = New System.Windows.Forms.TextBox
        Me.tbManufacturer1 = New System.Windows.Forms.TextBox
        Me.bCancel = New System.Windows.Forms.Button
        Me.bOk = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.tbTreadmillVersion5)
        Me.GroupBox1.Controls.Add(Me.tbPlatformVersion5)
        Me.GroupBox1.Controls.Add(Me.tbTreadmillVersion4)
        Me.GroupBox1.Controls.Add(Me.tbPlatformVersion4)
        Me.GroupBox1.Controls.Add(Me.tbTreadmillVersion3)
        Me.GroupBox1.Controls.Add(Me.tbPlatformVersion3)
        Me.GroupBox1.Controls.Add(Me.tbTreadmillVersion2)
        Me.GroupBox1.Controls.Add(Me.tbPlatformVersion2)
        Me.GroupBox1.Controls.Add(Me.tbTreadmillVersion1)
        Me.GroupBox1.Controls.Add(Me.tbPlatformVersion1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbModel5)
        Me.GroupBox1.Controls.Add(Me.tbModel4)
        Me.GroupBox1.Controls.Add(Me.tbModel3)
        Me.GroupBox1.Controls.Add(Me.tbModel2)
        Me.GroupBox1.Controls.Add(Me.tbModel1)
        Me.GroupBox1.Controls.Add(Me.tbManufacturer5)
        Me.GroupBox1.Controls.Add(Me.tbManufacturer4)
        Me.GroupBox1.Controls.Add(Me.tbManufacturer3)
        Me.GroupBox1.Controls.Add(Me.tbManufacturer2)
        Me.GroupBox1.Controls.Add(Me.tbManufacturer1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(614, 182)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Model and Manufacturer Names, Platform and Treadmill Software Version Numbers."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(544, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "Treadmill"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(468, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Platform"
        '
        'tbTreadmillVersion5
        '
        Me.tbTreadmillVersion5.Location = New System.Drawing.Point(540, 137)
        Me.tbTreadmillVersion5.Name = "tbTreadmillVersion5"
        Me.tbTreadmillVersion5.Size = New System.Drawing.Size(61, 20)
        Me.tbTreadmillVersion5.TabIndex = 49
        '
        'tbPlatformVersion5
        '
        Me.tbPlatformVersion5.Location = New System.Drawing.Point(459, 137)
        Me.tbPlatformVersion5.Name = "tbPlatformVersion5"
        Me.tbPlatformVersion5.Size = New System.Drawing.Size(63, 20)
        Me.tbPlatformVersion5.TabIndex = 48
        '
        'tbTreadmillVersion4
        '
        Me.tbTreadmillVersion4.Location = New System.Drawing.Point(540, 111)
        Me.tbTreadmillVersion4.Name = "tbTreadmillVersion4"
        Me.tbTreadmillVersion4.Size = New System.Drawing.Size(61, 20)
        Me.tbTreadmillVersion4.TabIndex = 47
        '
        'tbPlatformVersion4
        '
        Me.tbPlatformVersion4.Location = New System.Drawing.Point(459, 111)
        Me.tbPlatformVersion4.Name = "tbPlatformVersion4"
        Me.tbPlatformVersion4.Size = New System.Drawing.Size(63, 20)
        Me.tbPlatformVersion4.TabIndex = 46
        '
        'tbTreadmillVersion3
        '
        Me.tbTreadmillVersion3.Location = New System.Drawing.Point(540, 85)
        Me.tbTreadmillVersion3.Name = "tbTreadmillVersion3"
        Me.tbTreadmillVersion3.Size = New System.Drawing.Size(61, 20)
        Me.tbTreadmillVersion3.TabIndex = 45
        '
        'tbPlatformVersion3
        '
        Me.tbPlatformVersion3.Location = New System.Drawing.Point(459, 85)
        Me.tbPlatformVersion3.Name = "tbPlatformVersion3"
        Me.tbPlatformVersion3.Size = New System.Drawing.Size(63, 20)
        Me.tbPlatformVersion3.TabIndex = 44
        '
        'tbTreadmillVersion2
        '
        Me.tbTreadmillVersion2.Location = New System.Drawing.Point(540, 59)
        Me.tbTreadmillVersion2.Name = "tbTreadmillVersion2"
        Me.tbTreadmillVersion2.Size = New System.Drawing.Size(61, 20)
        Me.tbTreadmillVersion2.TabIndex = 43
        '
        'tbPlatformVersion2
        '
        Me.tbPlatformVersion2.Location = New System.Drawing.Point(459, 59)
        Me.tbPlatformVersion2.Name = "tbPlatformVersion2"
        Me.tbPlatformVersion2.Size = New System.Drawing.Size(63, 20)
        Me.tbPlatformVersion2.TabIndex = 42
        '
        'tbTreadmillVersion1
        '
        Me.tbTreadmillVersion1.Location = New System.Drawing.Point(540, 33)
        Me.tbTreadmillVersion1.Name = "tbTreadmillVersion1"
        Me.tbTreadmillVersion1.Size = New System.Drawing.Size(61, 20)
        Me.tbTreadmillVersion1.TabIndex = 41
        '
        'tbPlatformVersion1
        '
        Me.tbPlatformVersion1.Location = New System.Drawing.Point(459, 33)
        Me.tbPlatformVersion1.Name = "tbPlatformVersion1"
        Me.tbPlatformVersion1.Size = New System.Drawing.Size(63, 20)
        Me.tbPlatformVersion1.TabIndex = 40
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(159, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Manufacturer:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(159, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Manufacturer:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(159, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Manufacturer:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(159, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Manufacturer:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(159, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Manufacturer:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Model 5:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Model 4:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Model 3:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Model 2:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Model 1:"
        '
        'tbModel5
        '
        Me.tbModel5.Location = New System.Drawing.Point(71, 137)
        Me.tbModel5.Name = "tbModel5"
        Me.tbModel5.Size = New System.Drawing.Size(70, 20)
        Me.tbModel5.TabIndex = 29
        '
        'tbModel4
        '
        Me.tbModel4.Location = New System.Drawing.Point(71, 111)
        Me.tbModel4.Name = "tbModel4"
        Me.tbModel4.Size = New System.Drawing.Size(70, 20)
        Me.tbModel4.TabIndex = 28
        '
        'tbModel3
        '
        Me.tbModel3.Location = New System.Drawing.Point(71, 85)
        Me.tbModel3.Name = "tbModel3"
        Me.tbModel3.Size = New System.Drawing.Size(70, 20)
        Me.tbModel3.TabIndex = 27
        '
        'tbModel2
        '
        Me.tbModel2.Location = New System.Drawing.Point(71, 59)
        Me.tbModel2.Name = "tbModel2"
        Me.tbModel2.Size = New System.Drawing.Size(70, 20)
        Me.tbModel2.TabIndex = 26
        '
        'tbModel1
        '
        Me.tbModel1.Location = New System.Drawing.Point(71, 33)
        Me.tbModel1.Name = "tbModel1"
        Me.tbModel1.Size = New System.Drawing.Size(70, 20)
        Me.tbModel1.TabIndex = 25
        '
        'tbManufacturer5
        '
        Me.tbManufacturer5.Location = New System.Drawing.Point(238, 137)
        Me.tbManufacturer5.Name = "tbManufacturer5"
        Me.tbManufacturer5.Size = New System.Drawing.Size(202, 20)
        Me.tbManufacturer5.TabIndex = 24
        '
        'tbManufacturer4
        '
        Me.tbManufacturer4.Location = New System.Drawing.Point(238, 111)
        Me.tbManufacturer4.Name = "tbManufacturer4"
        Me.tbManufacturer4.Size = New System.Drawing.Size(202, 20)
        Me.tbManufacturer4.TabIndex = 23
        '
        'tbManufacturer3
        '
        Me.tbManufacturer3.Location = New System.Drawing.Point(238, 85)
        Me.tbManufacturer3.Name = "tbManufacturer3"
        Me.tbManufacturer3.Size = New System.Drawing.Size(202, 20)
        Me.tbManufacturer3.TabIndex = 22
        '
        'tbManufacturer2
        '
        Me.tbManufacturer2.Location = New System.Drawing.Point(238, 59)
        Me.tbManufacturer2.Name = "tbManufacturer2"
        Me.tbManufacturer2.Size = New System.Drawing.Size(202, 20)
        Me.tbManufacturer2.TabIndex = 21
        '
        'tbManufacturer1
        '
        Me.tbManufacturer1.Location = New System.Drawing.Point(238, 33)
        Me.tbManufacturer1.Name = "tbManufacturer1"
        Me.tbManufacturer1.Size = New System.Drawing.Size(202, 20)
        Me.tbManufacturer1.TabIndex = 20
        '
        'bCancel
        '
        Me.bCancel.Location = New System.Drawing.Point(551, 210)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 22
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOk
        '
        Me.bOk.Location = New System.Drawing.Point(459, 210)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(75, 23)
        Me.bOk.TabIndex = 23
        Me.bOk.Text = "Ok"
        Me.bOk.UseVisualStyleBackColor = True
        '
        'SystemParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 251)
        Me.ControlBox = False
        Me.Controls.Add(Me.bOk)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "SystemParameters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Parameters"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbModel5 As System.Windows.Forms.TextBox
    Friend WithEvents tbModel4 As System.Windows.Forms.TextBox
    Friend WithEvents tbModel3 As System.Windows.Forms.TextBox
    Friend WithEvents tbModel2 As System.Windows.Forms.TextBox
    Friend WithEvents tbModel1 As System.Windows.Forms.TextBox
    Friend WithEvents tbManufacturer5 As System.Windows.Forms.TextBox
    Friend WithEvents tbManufacturer4 As System.Windows.Forms.TextBox
    Friend WithEvents tbManufacturer3 As System.Windows.Forms.TextBox
    Friend WithEvents tbManufacturer2 As System.Windows.Forms.TextBox
    Friend WithEvents tbManufacturer1 As System.Windows.Forms.TextBox
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bOk As System.Windows.Forms.Button
    Friend WithEvents tbTreadmillVersion5 As System.Windows.Forms.TextBox
    Friend WithEvents tbPlatformVersion5 As System.Windows.Forms.TextBox
    Friend WithEvents tbTreadmillVersion4 As System.Windows.Forms.TextBox
    Friend WithEvents tbPlatformVersion4 As System.Windows.Forms.TextBox
    Friend WithEvents tbTreadmillVersion3 As System.Windows.Forms.TextBox
    Friend WithEvents tbPlatformVersion3 As System.Windows.Forms.TextBox
    Friend WithEvents tbTreadmillVersion2 As System.Windows.Forms.TextBox
    Friend WithEvents tbPlatformVersion2 As System.Windows.Forms.TextBox
    Friend WithEvents tbTreadmillVersion1 As System.Windows.Forms.TextBox
    Friend WithEvents tbPlatformVersion1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
