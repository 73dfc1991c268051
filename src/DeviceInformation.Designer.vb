<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceInformation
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tbCopyrightMessage = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbProductName = New System.Windows.Forms.TextBox()
        Me.tbSerialNumber = New System.Windows.Forms.TextBox()
        Me.tbVersionNumber = New System.Windows.Forms.TextBox()
        Me.tbSystemOptions = New System.Windows.Forms.TextBox()
        Me.tbModelNumber = New System.Windows.Forms.TextBox()
        Me.tbManufacturer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbDeviceOptions = New System.Windows.Forms.GroupBox()
        Me.lCodeUV = New System.Windows.Forms.Label()
        Me.cbOptionUV = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LCodeST = New System.Windows.Forms.Label()
        Me.cbOptionST = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LCodeQR = New System.Windows.Forms.Label()
        Me.lCodeOP = New System.Windows.Forms.Label()
        Me.lCodeMN = New System.Windows.Forms.Label()
        Me.lCodeKL = New System.Windows.Forms.Label()
        Me.lCodeIJ = New System.Windows.Forms.Label()
        Me.lCodeEF = New System.Windows.Forms.Label()
        Me.lCodeGH = New System.Windows.Forms.Label()
        Me.cbOptionQR = New System.Windows.Forms.CheckBox()
        Me.cbOptionOP = New System.Windows.Forms.CheckBox()
        Me.cbOptionMN = New System.Windows.Forms.CheckBox()
        Me.cbOptionKL = New System.Windows.Forms.CheckBox()
        Me.cbOptionIJ = New System.Windows.Forms.CheckBox()
        Me.cbOptionGH = New System.Windows.Forms.CheckBox()
        Me.cbOptionEF = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lCodeCD = New System.Windows.Forms.Label()
        Me.lCodeAB = New System.Windows.Forms.Label()
        Me.lCode89 = New System.Windows.Forms.Label()
        Me.lCode67 = New System.Windows.Forms.Label()
        Me.lCode45 = New System.Windows.Forms.Label()
        Me.lCode23 = New System.Windows.Forms.Label()
        Me.lCode01 = New System.Windows.Forms.Label()
        Me.cbOptionCD = New System.Windows.Forms.CheckBox()
        Me.cbOptionAB = New System.Windows.Forms.CheckBox()
        Me.cbOption89 = New System.Windows.Forms.CheckBox()
        Me.cbOption67 = New System.Windows.Forms.CheckBox()
        Me.cbOption45 = New System.Windows.Forms.CheckBox()
        Me.cbOption23 = New System.Windows.Forms.CheckBox()
        Me.cbOption01 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.cbbProductName = New System.Windows.Forms.ComboBox()
        Me.bOkay = New System.Windows.Forms.Button()
        Me.lConfigDateMsg = New System.Windows.Forms.Label()
        Me.LConfigDate = New System.Windows.Forms.Label()
        Me.lEnterSerialNumber = New System.Windows.Forms.Label()
        Me.tbSerialNumberInput = New System.Windows.Forms.TextBox()
        Me.pbEEPROMWrite = New System.Windows.Forms.ProgressBar()
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lEEPROM = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lWriteErrorMessage = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.gbDeviceOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbCopyrightMessage)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.tbProductName)
        Me.GroupBox2.Controls.Add(Me.tbSerialNumber)
        Me.GroupBox2.Controls.Add(Me.tbVersionNumber)
        Me.GroupBox2.Controls.Add(Me.tbSystemOptions)
        Me.GroupBox2.Controls.Add(Me.tbModelNumber)
        Me.GroupBox2.Controls.Add(Me.tbManufacturer)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(25, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(439, 225)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connected Hardware"
        '
        'tbCopyrightMessage
        '
        Me.tbCopyrightMessage.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbCopyrightMessage.Enabled = False
        Me.tbCopyrightMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCopyrightMessage.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbCopyrightMessage.Location = New System.Drawing.Point(129, 181)
        Me.tbCopyrightMessage.Name = "tbCopyrightMessage"
        Me.tbCopyrightMessage.Size = New System.Drawing.Size(279, 20)
        Me.tbCopyrightMessage.TabIndex = 12
        Me.tbCopyrightMessage.Text = "TEST"
        Me.tbCopyrightMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(25, 184)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 13)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Copyright Message:"
        '
        'tbProductName
        '
        Me.tbProductName.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbProductName.Enabled = False
        Me.tbProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductName.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbProductName.Location = New System.Drawing.Point(129, 155)
        Me.tbProductName.Name = "tbProductName"
        Me.tbProductName.Size = New System.Drawing.Size(279, 20)
        Me.tbProductName.TabIndex = 10
        Me.tbProductName.Text = "TEST"
        Me.tbProductName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerialNumber
        '
        Me.tbSerialNumber.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbSerialNumber.Enabled = False
        Me.tbSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSerialNumber.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbSerialNumber.Location = New System.Drawing.Point(129, 129)
        Me.tbSerialNumber.Name = "tbSerialNumber"
        Me.tbSerialNumber.Size = New System.Drawing.Size(279, 20)
        Me.tbSerialNumber.TabIndex = 9
        Me.tbSerialNumber.Text = "TEST"
        Me.tbSerialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbVersionNumber
        '
        Me.tbVersionNumber.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbVersionNumber.Enabled = False
        Me.tbVersionNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVersionNumber.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbVersionNumber.Location = New System.Drawing.Point(129, 103)
        Me.tbVersionNumber.Name = "tbVersionNumber"
        Me.tbVersionNumber.Size = New System.Drawing.Size(279, 20)
        Me.tbVersionNumber.TabIndex = 8
        Me.tbVersionNumber.Text = "TEST"
        Me.tbVersionNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSystemOptions
        '
        Me.tbSystemOptions.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbSystemOptions.Enabled = False
        Me.tbSystemOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSystemOptions.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbSystemOptions.Location = New System.Drawing.Point(129, 77)
        Me.tbSystemOptions.Name = "tbSystemOptions"
        Me.tbSystemOptions.Size = New System.Drawing.Size(279, 20)
        Me.tbSystemOptions.TabIndex = 7
        Me.tbSystemOptions.Text = "TEST"
        Me.tbSystemOptions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbModelNumber
        '
        Me.tbModelNumber.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbModelNumber.Enabled = False
        Me.tbModelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbModelNumber.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbModelNumber.Location = New System.Drawing.Point(129, 51)
        Me.tbModelNumber.Name = "tbModelNumber"
        Me.tbModelNumber.Size = New System.Drawing.Size(279, 20)
        Me.tbModelNumber.TabIndex = 6
        Me.tbModelNumber.Text = "TEST"
        Me.tbModelNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbManufacturer
        '
        Me.tbManufacturer.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tbManufacturer.Enabled = False
        Me.tbManufacturer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbManufacturer.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.tbManufacturer.Location = New System.Drawing.Point(129, 25)
        Me.tbManufacturer.Name = "tbManufacturer"
        Me.tbManufacturer.Size = New System.Drawing.Size(279, 20)
        Me.tbManufacturer.TabIndex = 5
        Me.tbManufacturer.Text = "TEST"
        Me.tbManufacturer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 158)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Product Name:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Serial Number:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Version Number:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "System Options:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Model Number:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Manufacturer:"
        '
        'gbDeviceOptions
        '
        Me.gbDeviceOptions.Controls.Add(Me.lCodeUV)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionUV)
        Me.gbDeviceOptions.Controls.Add(Me.Label25)
        Me.gbDeviceOptions.Controls.Add(Me.LCodeST)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionST)
        Me.gbDeviceOptions.Controls.Add(Me.Label23)
        Me.gbDeviceOptions.Controls.Add(Me.LCodeQR)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeOP)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeMN)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeKL)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeIJ)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeEF)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeGH)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionQR)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionOP)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionMN)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionKL)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionIJ)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionGH)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionEF)
        Me.gbDeviceOptions.Controls.Add(Me.Label20)
        Me.gbDeviceOptions.Controls.Add(Me.Label19)
        Me.gbDeviceOptions.Controls.Add(Me.Label18)
        Me.gbDeviceOptions.Controls.Add(Me.Label17)
        Me.gbDeviceOptions.Controls.Add(Me.Label16)
        Me.gbDeviceOptions.Controls.Add(Me.Label15)
        Me.gbDeviceOptions.Controls.Add(Me.Label14)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeCD)
        Me.gbDeviceOptions.Controls.Add(Me.lCodeAB)
        Me.gbDeviceOptions.Controls.Add(Me.lCode89)
        Me.gbDeviceOptions.Controls.Add(Me.lCode67)
        Me.gbDeviceOptions.Controls.Add(Me.lCode45)
        Me.gbDeviceOptions.Controls.Add(Me.lCode23)
        Me.gbDeviceOptions.Controls.Add(Me.lCode01)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionCD)
        Me.gbDeviceOptions.Controls.Add(Me.cbOptionAB)
        Me.gbDeviceOptions.Controls.Add(Me.cbOption89)
        Me.gbDeviceOptions.Controls.Add(Me.cbOption67)
        Me.gbDeviceOptions.Controls.Add(Me.cbOption45)
        Me.gbDeviceOptions.Controls.Add(Me.cbOption23)
        Me.gbDeviceOptions.Controls.Add(Me.cbOption01)
        Me.gbDeviceOptions.Controls.Add(Me.Label13)
        Me.gbDeviceOptions.Controls.Add(Me.Label12)
        Me.gbDeviceOptions.Controls.Add(Me.Label5)
        Me.gbDeviceOptions.Controls.Add(Me.Label4)
        Me.gbDeviceOptions.Controls.Add(Me.Label3)
        Me.gbDeviceOptions.Controls.Add(Me.Label2)
        Me.gbDeviceOptions.Controls.Add(Me.Label1)
        Me.gbDeviceOptions.Location = New System.Drawing.Point(25, 273)
        Me.gbDeviceOptions.Name = "gbDeviceOptions"
        Me.gbDeviceOptions.Size = New System.Drawing.Size(439, 222)
        Me.gbDeviceOptions.TabIndex = 3
        Me.gbDeviceOptions.TabStop = False
        Me.gbDeviceOptions.Text = "Device Options"
        '
        'lCodeUV
        '
        Me.lCodeUV.AutoSize = True
        Me.lCodeUV.Location = New System.Drawing.Point(405, 188)
        Me.lCodeUV.Name = "lCodeUV"
        Me.lCodeUV.Size = New System.Drawing.Size(15, 13)
        Me.lCodeUV.TabIndex = 47
        Me.lCodeUV.Text = "U"
        Me.lCodeUV.Visible = False
        '
        'cbOptionUV
        '
        Me.cbOptionUV.AutoSize = True
        Me.cbOptionUV.Enabled = False
        Me.cbOptionUV.Location = New System.Drawing.Point(328, 188)
        Me.cbOptionUV.Name = "cbOptionUV"
        Me.cbOptionUV.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionUV.TabIndex = 46
        Me.cbOptionUV.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(228, 189)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 13)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Extended Options:"
        '
        'LCodeST
        '
        Me.LCodeST.AutoSize = True
        Me.LCodeST.Location = New System.Drawing.Point(405, 165)
        Me.LCodeST.Name = "LCodeST"
        Me.LCodeST.Size = New System.Drawing.Size(14, 13)
        Me.LCodeST.TabIndex = 44
        Me.LCodeST.Text = "S"
        Me.LCodeST.Visible = False
        '
        'cbOptionST
        '
        Me.cbOptionST.AutoSize = True
        Me.cbOptionST.Location = New System.Drawing.Point(328, 165)
        Me.cbOptionST.Name = "cbOptionST"
        Me.cbOptionST.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionST.TabIndex = 43
        Me.cbOptionST.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(228, 166)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(79, 13)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "Model Number:"
        '
        'LCodeQR
        '
        Me.LCodeQR.AutoSize = True
        Me.LCodeQR.Location = New System.Drawing.Point(405, 142)
        Me.LCodeQR.Name = "LCodeQR"
        Me.LCodeQR.Size = New System.Drawing.Size(15, 13)
        Me.LCodeQR.TabIndex = 41
        Me.LCodeQR.Text = "Q"
        Me.LCodeQR.Visible = False
        '
        'lCodeOP
        '
        Me.lCodeOP.AutoSize = True
        Me.lCodeOP.Location = New System.Drawing.Point(405, 72)
        Me.lCodeOP.Name = "lCodeOP"
        Me.lCodeOP.Size = New System.Drawing.Size(15, 13)
        Me.lCodeOP.TabIndex = 40
        Me.lCodeOP.Text = "O"
        Me.lCodeOP.Visible = False
        '
        'lCodeMN
        '
        Me.lCodeMN.AutoSize = True
        Me.lCodeMN.Location = New System.Drawing.Point(405, 119)
        Me.lCodeMN.Name = "lCodeMN"
        Me.lCodeMN.Size = New System.Drawing.Size(16, 13)
        Me.lCodeMN.TabIndex = 39
        Me.lCodeMN.Text = "M"
        Me.lCodeMN.Visible = False
        '
        'lCodeKL
        '
        Me.lCodeKL.AutoSize = True
        Me.lCodeKL.Location = New System.Drawing.Point(405, 96)
        Me.lCodeKL.Name = "lCodeKL"
        Me.lCodeKL.Size = New System.Drawing.Size(14, 13)
        Me.lCodeKL.TabIndex = 38
        Me.lCodeKL.Text = "K"
        Me.lCodeKL.Visible = False
        '
        'lCodeIJ
        '
        Me.lCodeIJ.AutoSize = True
        Me.lCodeIJ.Location = New System.Drawing.Point(407, 49)
        Me.lCodeIJ.Name = "lCodeIJ"
        Me.lCodeIJ.Size = New System.Drawing.Size(10, 13)
        Me.lCodeIJ.TabIndex = 37
        Me.lCodeIJ.Text = "I"
        Me.lCodeIJ.Visible = False
        '
        'lCodeEF
        '
        Me.lCodeEF.AutoSize = True
        Me.lCodeEF.Location = New System.Drawing.Point(187, 189)
        Me.lCodeEF.Name = "lCodeEF"
        Me.lCodeEF.Size = New System.Drawing.Size(14, 13)
        Me.lCodeEF.TabIndex = 36
        Me.lCodeEF.Text = "E"
        Me.lCodeEF.Visible = False
        '
        'lCodeGH
        '
        Me.lCodeGH.AutoSize = True
        Me.lCodeGH.Location = New System.Drawing.Point(405, 28)
        Me.lCodeGH.Name = "lCodeGH"
        Me.lCodeGH.Size = New System.Drawing.Size(15, 13)
        Me.lCodeGH.TabIndex = 35
        Me.lCodeGH.Text = "G"
        Me.lCodeGH.Visible = False
        '
        'cbOptionQR
        '
        Me.cbOptionQR.AutoSize = True
        Me.cbOptionQR.Location = New System.Drawing.Point(328, 142)
        Me.cbOptionQR.Name = "cbOptionQR"
        Me.cbOptionQR.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionQR.TabIndex = 34
        Me.cbOptionQR.UseVisualStyleBackColor = True
        '
        'cbOptionOP
        '
        Me.cbOptionOP.AutoSize = True
        Me.cbOptionOP.Location = New System.Drawing.Point(328, 72)
        Me.cbOptionOP.Name = "cbOptionOP"
        Me.cbOptionOP.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionOP.TabIndex = 33
        Me.cbOptionOP.UseVisualStyleBackColor = True
        '
        'cbOptionMN
        '
        Me.cbOptionMN.AutoSize = True
        Me.cbOptionMN.Location = New System.Drawing.Point(328, 119)
        Me.cbOptionMN.Name = "cbOptionMN"
        Me.cbOptionMN.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionMN.TabIndex = 32
        Me.cbOptionMN.UseVisualStyleBackColor = True
        '
        'cbOptionKL
        '
        Me.cbOptionKL.AutoSize = True
        Me.cbOptionKL.Location = New System.Drawing.Point(328, 96)
        Me.cbOptionKL.Name = "cbOptionKL"
        Me.cbOptionKL.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionKL.TabIndex = 31
        Me.cbOptionKL.UseVisualStyleBackColor = True
        '
        'cbOptionIJ
        '
        Me.cbOptionIJ.AutoSize = True
        Me.cbOptionIJ.Location = New System.Drawing.Point(328, 49)
        Me.cbOptionIJ.Name = "cbOptionIJ"
        Me.cbOptionIJ.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionIJ.TabIndex = 30
        Me.cbOptionIJ.UseVisualStyleBackColor = True
        '
        'cbOptionGH
        '
        Me.cbOptionGH.AutoSize = True
        Me.cbOptionGH.Location = New System.Drawing.Point(328, 26)
        Me.cbOptionGH.Name = "cbOptionGH"
        Me.cbOptionGH.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionGH.TabIndex = 29
        Me.cbOptionGH.UseVisualStyleBackColor = True
        '
        'cbOptionEF
        '
        Me.cbOptionEF.AutoSize = True
        Me.cbOptionEF.Location = New System.Drawing.Point(113, 188)
        Me.cbOptionEF.Name = "cbOptionEF"
        Me.cbOptionEF.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionEF.TabIndex = 28
        Me.cbOptionEF.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(228, 143)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Sampling Rate:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(228, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Old Sampling Rate:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(228, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Heart Rate:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(228, 73)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Treadmill Type:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(228, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Treadmill Number:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(228, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "System Type:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(23, 189)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Channel 5 Data:"
        '
        'lCodeCD
        '
        Me.lCodeCD.AutoSize = True
        Me.lCodeCD.Location = New System.Drawing.Point(187, 165)
        Me.lCodeCD.Name = "lCodeCD"
        Me.lCodeCD.Size = New System.Drawing.Size(14, 13)
        Me.lCodeCD.TabIndex = 20
        Me.lCodeCD.Text = "C"
        Me.lCodeCD.Visible = False
        '
        'lCodeAB
        '
        Me.lCodeAB.AutoSize = True
        Me.lCodeAB.Location = New System.Drawing.Point(187, 142)
        Me.lCodeAB.Name = "lCodeAB"
        Me.lCodeAB.Size = New System.Drawing.Size(14, 13)
        Me.lCodeAB.TabIndex = 19
        Me.lCodeAB.Text = "A"
        Me.lCodeAB.Visible = False
        '
        'lCode89
        '
        Me.lCode89.AutoSize = True
        Me.lCode89.Location = New System.Drawing.Point(187, 119)
        Me.lCode89.Name = "lCode89"
        Me.lCode89.Size = New System.Drawing.Size(13, 13)
        Me.lCode89.TabIndex = 18
        Me.lCode89.Text = "8"
        Me.lCode89.Visible = False
        '
        'lCode67
        '
        Me.lCode67.AutoSize = True
        Me.lCode67.Location = New System.Drawing.Point(187, 96)
        Me.lCode67.Name = "lCode67"
        Me.lCode67.Size = New System.Drawing.Size(13, 13)
        Me.lCode67.TabIndex = 17
        Me.lCode67.Text = "6"
        Me.lCode67.Visible = False
        '
        'lCode45
        '
        Me.lCode45.AutoSize = True
        Me.lCode45.Location = New System.Drawing.Point(187, 74)
        Me.lCode45.Name = "lCode45"
        Me.lCode45.Size = New System.Drawing.Size(13, 13)
        Me.lCode45.TabIndex = 16
        Me.lCode45.Text = "4"
        Me.lCode45.Visible = False
        '
        'lCode23
        '
        Me.lCode23.AutoSize = True
        Me.lCode23.Location = New System.Drawing.Point(187, 51)
        Me.lCode23.Name = "lCode23"
        Me.lCode23.Size = New System.Drawing.Size(13, 13)
        Me.lCode23.TabIndex = 15
        Me.lCode23.Text = "3"
        Me.lCode23.Visible = False
        '
        'lCode01
        '
        Me.lCode01.AutoSize = True
        Me.lCode01.Location = New System.Drawing.Point(187, 28)
        Me.lCode01.Name = "lCode01"
        Me.lCode01.Size = New System.Drawing.Size(13, 13)
        Me.lCode01.TabIndex = 14
        Me.lCode01.Text = "0"
        Me.lCode01.Visible = False
        '
        'cbOptionCD
        '
        Me.cbOptionCD.AutoSize = True
        Me.cbOptionCD.Location = New System.Drawing.Point(114, 165)
        Me.cbOptionCD.Name = "cbOptionCD"
        Me.cbOptionCD.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionCD.TabIndex = 13
        Me.cbOptionCD.UseVisualStyleBackColor = True
        '
        'cbOptionAB
        '
        Me.cbOptionAB.AutoSize = True
        Me.cbOptionAB.Location = New System.Drawing.Point(114, 142)
        Me.cbOptionAB.Name = "cbOptionAB"
        Me.cbOptionAB.Size = New System.Drawing.Size(15, 14)
        Me.cbOptionAB.TabIndex = 12
        Me.cbOptionAB.UseVisualStyleBackColor = True
        '
        'cbOption89
        '
        Me.cbOption89.AutoSize = True
        Me.cbOption89.Location = New System.Drawing.Point(114, 119)
        Me.cbOption89.Name = "cbOption89"
        Me.cbOption89.Size = New System.Drawing.Size(15, 14)
        Me.cbOption89.TabIndex = 11
        Me.cbOption89.UseVisualStyleBackColor = True
        '
        'cbOption67
        '
        Me.cbOption67.AutoSize = True
        Me.cbOption67.Location = New System.Drawing.Point(114, 96)
        Me.cbOption67.Name = "cbOption67"
        Me.cbOption67.Size = New System.Drawing.Size(15, 14)
        Me.cbOption67.TabIndex = 10
        Me.cbOption67.UseVisualStyleBackColor = True
        '
        'cbOption45
        '
        Me.cbOption45.AutoSize = True
        Me.cbOption45.Location = New System.Drawing.Point(114, 73)
        Me.cbOption45.Name = "cbOption45"
        Me.cbOption45.Size = New System.Drawing.Size(15, 14)
        Me.cbOption45.TabIndex = 9
        Me.cbOption45.UseVisualStyleBackColor = True
        '
        'cbOption23
        '
        Me.cbOption23.AutoSize = True
        Me.cbOption23.Location = New System.Drawing.Point(114, 50)
        Me.cbOption23.Name = "cbOption23"
        Me.cbOption23.Size = New System.Drawing.Size(15, 14)
        Me.cbOption23.TabIndex = 8
        Me.cbOption23.UseVisualStyleBackColor = True
        '
        'cbOption01
        '
        Me.cbOption01.AutoSize = True
        Me.cbOption01.Location = New System.Drawing.Point(114, 27)
        Me.cbOption01.Name = "cbOption01"
        Me.cbOption01.Size = New System.Drawing.Size(15, 14)
        Me.cbOption01.TabIndex = 7
        Me.cbOption01.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Load Cell Type:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 166)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Data Packets:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Security:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Device:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Channels:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Brake Control:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Powered:"
        '
        'bCancel
        '
        Me.bCancel.Location = New System.Drawing.Point(370, 505)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 4
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'cbbProductName
        '
        Me.cbbProductName.FormattingEnabled = True
        Me.cbbProductName.Items.AddRange(New Object() {"Use Existing Serial Number", "Custom Selection", "XPV6", "Force 2, 200Hz", "Force 3, 200Hz", "Curve 3, 200Hz", "400S, 200Hz", "400S, 600Hz", "400S+, 1000Hz", "Force 2, 1000Hz", "Force 3, 1000Hz", "Curve 3, 1000Hz"})
        Me.cbbProductName.Location = New System.Drawing.Point(303, 15)
        Me.cbbProductName.Name = "cbbProductName"
        Me.cbbProductName.Size = New System.Drawing.Size(161, 21)
        Me.cbbProductName.TabIndex = 6
        Me.cbbProductName.Text = "Select A Product"
        '
        'bOkay
        '
        Me.bOkay.Enabled = False
        Me.bOkay.Location = New System.Drawing.Point(276, 505)
        Me.bOkay.Name = "bOkay"
        Me.bOkay.Size = New System.Drawing.Size(75, 23)
        Me.bOkay.TabIndex = 7
        Me.bOkay.Text = "Write"
        Me.bOkay.UseVisualStyleBackColor = True
        '
        'lConfigDateMsg
        '
        Me.lConfigDateMsg.AutoSize = True
        Me.lConfigDateMsg.Location = New System.Drawing.Point(31, 18)
        Me.lConfigDateMsg.Name = "lConfigDateMsg"
        Me.lConfigDateMsg.Size = New System.Drawing.Size(87, 13)
        Me.lConfigDateMsg.TabIndex = 8
        Me.lConfigDateMsg.Text = "Date Configured:"
        Me.lConfigDateMsg.Visible = False
        '
        'LConfigDate
        '
        Me.LConfigDate.AutoSize = True
        Me.LConfigDate.Location = New System.Drawing.Point(151, 18)
        Me.LConfigDate.Name = "LConfigDate"
        Me.LConfigDate.Size = New System.Drawing.Size(47, 13)
        Me.LConfigDate.TabIndex = 9
        Me.LConfigDate.Text = "No Data"
        Me.LConfigDate.Visible = False
        '
        'lEnterSerialNumber
        '
        Me.lEnterSerialNumber.AutoSize = True
        Me.lEnterSerialNumber.Location = New System.Drawing.Point(300, 19)
        Me.lEnterSerialNumber.Name = "lEnterSerialNumber"
        Me.lEnterSerialNumber.Size = New System.Drawing.Size(104, 13)
        Me.lEnterSerialNumber.TabIndex = 10
        Me.lEnterSerialNumber.Text = "Enter Serial Number:"
        Me.lEnterSerialNumber.Visible = False
        '
        'tbSerialNumberInput
        '
        Me.tbSerialNumberInput.Location = New System.Drawing.Point(420, 16)
        Me.tbSerialNumberInput.Name = "tbSerialNumberInput"
        Me.tbSerialNumberInput.Size = New System.Drawing.Size(44, 20)
        Me.tbSerialNumberInput.TabIndex = 11
        Me.tbSerialNumberInput.Visible = False
        '
        'pbEEPROMWrite
        '
        Me.pbEEPROMWrite.Location = New System.Drawing.Point(301, 19)
        Me.pbEEPROMWrite.Name = "pbEEPROMWrite"
        Me.pbEEPROMWrite.Size = New System.Drawing.Size(163, 13)
        Me.pbEEPROMWrite.Step = 1
        Me.pbEEPROMWrite.TabIndex = 13
        Me.pbEEPROMWrite.Visible = False
        '
        'ProgressTimer
        '
        '
        'lEEPROM
        '
        Me.lEEPROM.AutoSize = True
        Me.lEEPROM.Location = New System.Drawing.Point(229, 19)
        Me.lEEPROM.Name = "lEEPROM"
        Me.lEEPROM.Size = New System.Drawing.Size(56, 13)
        Me.lEEPROM.TabIndex = 14
        Me.lEEPROM.Text = "Save Info:"
        Me.lEEPROM.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(499, 510)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Unconfigure"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lWriteErrorMessage
        '
        Me.lWriteErrorMessage.AutoSize = True
        Me.lWriteErrorMessage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lWriteErrorMessage.Location = New System.Drawing.Point(31, 510)
        Me.lWriteErrorMessage.Name = "lWriteErrorMessage"
        Me.lWriteErrorMessage.Size = New System.Drawing.Size(45, 13)
        Me.lWriteErrorMessage.TabIndex = 16
        Me.lWriteErrorMessage.Text = "Label22"
        '
        'DeviceInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 539)
        Me.ControlBox = False
        Me.Controls.Add(Me.lWriteErrorMessage)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lEEPROM)
        Me.Controls.Add(Me.pbEEPROMWrite)
        Me.Controls.Add(Me.tbSerialNumberInput)
        Me.Controls.Add(Me.lEnterSerialNumber)
        Me.Controls.Add(Me.LConfigDate)
        Me.Controls.Add(Me.lConfigDateMsg)
        Me.Controls.Add(Me.bOkay)
        Me.Controls.Add(Me.cbbProductName)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.gbDeviceOptions)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "DeviceInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Device Information"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbDeviceOptions.ResumeLayout(False)
        Me.gbDeviceOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbProductName As System.Windows.Forms.TextBox
    Friend WithEvents tbSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbVersionNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbSystemOptions As System.Windows.Forms.TextBox
    Friend WithEvents tbModelNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents gbDeviceOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbOptionCD As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionAB As System.Windows.Forms.CheckBox
    Friend WithEvents cbOption89 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOption67 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOption45 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOption23 As System.Windows.Forms.CheckBox
    Friend WithEvents cbOption01 As System.Windows.Forms.CheckBox
    Friend WithEvents lCodeOP As System.Windows.Forms.Label
    Friend WithEvents lCodeMN As System.Windows.Forms.Label
    Friend WithEvents lCodeKL As System.Windows.Forms.Label
    Friend WithEvents lCodeIJ As System.Windows.Forms.Label
    Friend WithEvents lCodeEF As System.Windows.Forms.Label
    Friend WithEvents lCodeGH As System.Windows.Forms.Label
    Friend WithEvents cbOptionOP As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionMN As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionKL As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionIJ As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionGH As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionEF As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lCodeCD As System.Windows.Forms.Label
    Friend WithEvents lCodeAB As System.Windows.Forms.Label
    Friend WithEvents lCode89 As System.Windows.Forms.Label
    Friend WithEvents lCode67 As System.Windows.Forms.Label
    Friend WithEvents lCode45 As System.Windows.Forms.Label
    Friend WithEvents lCode23 As System.Windows.Forms.Label
    Friend WithEvents lCode01 As System.Windows.Forms.Label
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cbbProductName As System.Windows.Forms.ComboBox
    Friend WithEvents tbCopyrightMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents bOkay As System.Windows.Forms.Button
    Friend WithEvents lCodeUV As System.Windows.Forms.Label
    Friend WithEvents cbOptionUV As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LCodeST As System.Windows.Forms.Label
    Friend WithEvents cbOptionST As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LCodeQR As System.Windows.Forms.Label
    Friend WithEvents cbOptionQR As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lConfigDateMsg As System.Windows.Forms.Label
    Friend WithEvents LConfigDate As System.Windows.Forms.Label
    Friend WithEvents lEnterSerialNumber As System.Windows.Forms.Label
    Friend WithEvents tbSerialNumberInput As System.Windows.Forms.TextBox
    Friend WithEvents pbEEPROMWrite As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
    Friend WithEvents lEEPROM As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lWriteErrorMessage As System.Windows.Forms.Label

End Class
