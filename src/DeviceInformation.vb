Option Explicit On
Public Class DeviceInformation
    ' Set once the originals that Cancel restores are saved, so later refreshes keep them.
    Private OriginalsSaved As Boolean

    ''' <summary>
    ''' Load resets every edit flag and ExtendedMode to zero and records LastDevice for Cancel. It
    ''' clears OriginalsSaved before the first InformationUpdate, so that call captures the
    ''' originals Cancel restores. The write error label starts hidden, and the options group is
    ''' shown only when an XPV6 was found.
    ''' </summary>
    Private Sub DeviceInformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Utility As New XPVn_Support
        Me.Text = "Device Information -- " + Utility.GetDeviceName(Device)
        cbbProductName.Text = "Select A Product"
        LastDevice = Device ' store the current device
        ManufacturerFlag = 0
        ModelNumberFlag = 0
        SerialNumberFlag = 0
        VersionNumberFlag = 0
        DtoaFlag = 0
        OutputModeFlag = 0
        ExtendedFlag = 0
        OptionsFlag = 0
        ExtendedMode = 0
        lWriteErrorMessage.ForeColor = Color.Red
        lWriteErrorMessage.Visible = False
        If (XPV6Found) Then
            gbDeviceOptions.Visible = True
        End If
        ' When InfoStatus is blank, the title is rebuilt from the status text after its first
        ' space, replacing the product-name title set above.
        If (Trim(InfoStatus) = "") Then
            Me.Text = "Device Information " + Utility.StringAfterChar(Utility.ShowXPVnStatus(DeviceFound, Device, True), " ")
        End If
        ' The code labels beside the option boxes are all shown or all hidden, following
        ' DisplayOptionCodes.
        OptionCodeVisibility(DisplayOptionCodes)

        OriginalsSaved = False
        InformationUpdate()
    End Sub
 
    ''' <summary>
    ''' Enables or locks the first fourteen option boxes together. ST stays enabled in every case,
    ''' and UV is enabled only while ST is checked, the same rule InformationUpdate applies at its
    ''' end.
    ''' </summary>
    Private Sub AllowOptionChange(ByVal State As Boolean)
        cbOption01.Enabled = State
        cbOption23.Enabled = State
        cbOption45.Enabled = State
        cbOption67.Enabled = State
        cbOption89.Enabled = State
        cbOptionAB.Enabled = State
        cbOptionCD.Enabled = State
        cbOptionEF.Enabled = State
        cbOptionGH.Enabled = State
        cbOptionIJ.Enabled = State
        cbOptionKL.Enabled = State
        cbOptionMN.Enabled = State
        cbOptionOP.Enabled = State
        cbOptionQR.Enabled = State
        cbOptionST.Enabled = True
        cbOptionUV.Enabled = cbOptionST.Checked
    End Sub
    ''' <summary>
    ''' Full option handling runs for devices at or above XPV6 and for an unconfigured device. Older
    ''' devices only get their text fields refilled. This method is re-entered from the option
    ''' handlers whenever it changes a checkbox.
    ''' </summary>
    Private Sub InformationUpdate()
        Dim Day As Integer
        Dim Month As Integer
        Dim Year As Integer
        Dim Utility As New XPVn_Support

        Year = Date.Now.Year
        Month = Date.Now.Month
        Day = Date.Now.Day

        ' The update error names are reset on every call and keyed by the shared field indices.
        UpdateErrorMessage(TrademarkIndex) = "Trademark"
        UpdateErrorMessage(CopyRightYearIndex) = "copyright Year"
        UpdateErrorMessage(DateStampIndex) = "Date Stamp"
        UpdateErrorMessage(ModelNumberIndex) = "Model Number"
        UpdateErrorMessage(SerialNumberIndex) = "Serial Number"
        UpdateErrorMessage(VersionNumberIndex) = "Version Number"
        If (Device >= XPV6) Or (Device = NotInitialised) Then
            ' ReviewOptions runs before the boxes are synced, so whatever it leaves in OptionList
            ' is what the boxes show.
            Utility.ReviewOptions()

            ' Update option code display
            If (Not cbOption01.Checked = OptionList(1)) Then
                cbOption01.Checked = OptionList(1)
            End If

            ' Each box is set only when it differs from OptionList. Setting Checked raises that
            ' box's CheckedChanged handler, which writes OptionList and calls InformationUpdate
            ' again. The guard lets the nested calls find boxes already in step, so the recursion
            ' ends.
            If (Not cbOption23.Checked = OptionList(2)) Then
                cbOption23.Checked = OptionList(2)
            End If
            If (Not cbOption45.Checked = OptionList(3)) Then
                cbOption45.Checked = OptionList(3)
            End If
            If (Not cbOption67.Checked = OptionList(4)) Then
                cbOption67.Checked = OptionList(4)
            End If
            If (Not cbOption89.Checked = OptionList(5)) Then
                cbOption89.Checked = OptionList(5)
            End If
            If (Not cbOptionAB.Checked = OptionList(6)) Then
                cbOptionAB.Checked = OptionList(6)
            End If
            If (Not cbOptionCD.Checked = OptionList(7)) Then
                cbOptionCD.Checked = OptionList(7)
            End If
            If (Not cbOptionEF.Checked = OptionList(8)) Then
                cbOptionEF.Checked = OptionList(8)
            End If
            If (Not cbOptionGH.Checked = OptionList(9)) Then
                cbOptionGH.Checked = OptionList(9)
            End If
            If (Not cbOptionIJ.Checked = OptionList(10)) Then
                cbOptionIJ.Checked = OptionList(10)
            End If
            If (Not cbOptionKL.Checked = OptionList(11)) Then
                cbOptionKL.Checked = OptionList(11)
            End If
            If (Not cbOptionMN.Checked = OptionList(12)) Then
                cbOptionMN.Checked = OptionList(12)
            End If
            If (Not cbOptionOP.Checked = OptionList(13)) Then
                cbOptionOP.Checked = OptionList(13)
            End If
            If (Not cbOptionQR.Checked = OptionList(14)) Then
                cbOptionQR.Checked = OptionList(14)
            End If
            If (Not cbOptionST.Checked = OptionList(15)) Then
                cbOptionST.Checked = OptionList(15)
            End If
            If (Not cbOptionUV.Checked = OptionList(16)) Then
                cbOptionUV.Checked = OptionList(16)
            End If
            ' An unchecked box (False, equal to 0) takes the first text and a checked box takes
            ' the second.
            If cbOption01.Checked = 0 Then
                cbOption01.Text = "From J13"
            Else
                cbOption01.Text = "From USB"
            End If
            If cbOption23.Checked = 0 Then
                cbOption23.Text = "Disabled"
            Else
                cbOption23.Text = "Enabled"
            End If
            If cbOption45.Checked = 0 Then
                cbOption45.Text = "Five"
            Else
                cbOption45.Text = "Four"
            End If
            If cbOption67.Checked = 0 Then
                cbOption67.Text = "XPV7"
            Else
                cbOption67.Text = "XPV6+"
            End If
            If cbOption89.Checked = 0 Then
                cbOption89.Text = "2mV/V"
            Else
                cbOption89.Text = "3mV/V"
            End If
            If cbOptionAB.Checked = 0 Then
                cbOptionAB.Text = "Disabled"
            Else
                cbOptionAB.Text = "Enabled"
            End If
            If cbOptionCD.Checked = 0 Then
                cbOptionCD.Text = "Long"
            Else
                cbOptionCD.Text = "Short"
            End If

            If cbOptionEF.Checked = 0 Then
                cbOptionEF.Text = "Load Cell"
            Else
                cbOptionEF.Text = "Linear Pot"
            End If
            If cbOptionGH.Checked = 0 Then
                cbOptionGH.Text = "Platform"
            Else
                cbOptionGH.Text = "Treadmill"
            End If

            If cbOptionIJ.Checked = 0 Then
                cbOptionIJ.Text = "2"
            Else
                cbOptionIJ.Text = "3"
            End If
            If cbOptionKL.Checked = 0 Then
                cbOptionKL.Text = "Disabled"
            Else
                cbOptionKL.Text = "Enabled"
            End If

            If cbOptionMN.Checked = 0 Then
                cbOptionMN.Text = "200Hz"
            Else
                cbOptionMN.Text = "600Hz"
            End If

            If cbOptionOP.Checked = 0 Then
                cbOptionOP.Text = "Force"
            Else
                cbOptionOP.Text = "Curve"
            End If

            ' ST chooses between the default branch, which feeds XPV7ParameterInitialisation, and
            ' the extended branch, which feeds XPV8ParameterInitialisation with the same
            ' constants. In both branches a checked QR means 1000Hz whatever MN is. Otherwise MN
            ' picks 200Hz or 600Hz.
            If cbOptionST.Checked = 0 Then
                cbOptionST.Text = "Default"
                'Specify Sampling Rate option definition
                If (cbOptionQR.Checked = False) Then
                    If (cbOptionMN.Checked = False) Then
                        cbOptionQR.Text = "200Hz"
                        Utility.XPV7ParameterInitialisation(S7_400Hz)
                    Else
                        cbOptionQR.Text = "600Hz"
                        Utility.XPV7ParameterInitialisation(S7_600Hz)
                    End If
                Else
                    cbOptionQR.Text = "1000Hz"
                    Utility.XPV7ParameterInitialisation(S7_1000Hz)
                End If
            Else
                ' The extended model takes its label from Model(3).
                cbOptionST.Text = Model(3)
                If (cbOptionQR.Checked = False) Then
                    If (cbOptionMN.Checked = False) Then
                        cbOptionQR.Text = "200Hz"
                        Utility.XPV8ParameterInitialisation(S7_400Hz)
                    Else
                        cbOptionQR.Text = "600Hz"
                        Utility.XPV8ParameterInitialisation(S7_600Hz)
                    End If
                Else
                    cbOptionQR.Text = "1000Hz"
                    Utility.XPV8ParameterInitialisation(S7_1000Hz)
                End If

            End If

            If cbOptionUV.Checked = 0 Then
                cbOptionUV.Text = "Disabled"
            Else
                cbOptionUV.Text = "Enabled"
            End If
            ' Code labels are built from OptionList rather than from the boxes. They match because
            ' the syncing above ran first.
            lCode01.Text = Utility.SetOption(1, OptionList(1))
            lCode23.Text = Utility.SetOption(2, OptionList(2))
            lCode45.Text = Utility.SetOption(3, OptionList(3))
            lCode67.Text = Utility.SetOption(4, OptionList(4))
            lCode89.Text = Utility.SetOption(5, OptionList(5))
            lCodeAB.Text = Utility.SetOption(6, OptionList(6))
            lCodeCD.Text = Utility.SetOption(7, OptionList(7))
            lCodeEF.Text = Utility.SetOption(8, OptionList(8))
            lCodeGH.Text = Utility.SetOption(9, OptionList(9))
            lCodeIJ.Text = Utility.SetOption(10, OptionList(10))
            lCodeKL.Text = Utility.SetOption(11, OptionList(11))
            lCodeMN.Text = Utility.SetOption(12, OptionList(12))
            lCodeOP.Text = Utility.SetOption(13, OptionList(13))
            LCodeQR.Text = Utility.SetOption(14, OptionList(14))
            LCodeST.Text = Utility.SetOption(15, OptionList(15))
            lCodeUV.Text = Utility.SetOption(16, OptionList(16))

            ' PCB_Options is rebuilt after all labels and parameter initialisation. bOkay_Click
            ' rebuilds it again before writing.
            PCB_Options = Utility.MakeOptionString()  ' Fix up new option. VF 6, XPV6 and XPV7 have different option definition.

            ' Filling these boxes raises their TextChanged handlers. Those handlers set the
            ' matching flags and copy the serial and version into shared values.
            tbSerialNumber.Text = Utility.GetSerialNumber(True)
            ManufacturerName = Utility.DeviceToManufacturer(Device)
            tbManufacturer.Text = ManufacturerName
            tbModelNumber.Text = Utility.GetModelNumber()
            tbSystemOptions.Text = PCB_Options
            tbVersionNumber.Text = Utility.GetVersionNumber()
            tbProductName.Text = Utility.GetDeviceName(Device)
            tbCopyrightMessage.Text = Copyright
            LConfigDate.Text = Calibration_Date
            ' The config date row shows only for devices strictly above XPV6, so an XPV6 itself
            ' hides it.
            If (Device > XPV6) Then
                LConfigDate.Visible = True
                lConfigDateMsg.Visible = True
            Else
                LConfigDate.Visible = False
                lConfigDateMsg.Visible = False
            End If
            ' Only an unconfigured device with no XPV6 found gets the product picker and a
            ' proposed serial number.
            SerialNumberAllocated = False
            If (XPV6Found = False) Then
                If Device = NotInitialised Then
                    cbbProductName.Visible = True
                    ' The proposed serial is the first six characters of NewSerialNumber plus the
                    ' increment of the four characters at positions 6 to 9 of the highest logged
                    ' serial. That logged serial needs at least ten characters.
                    tbSerialNumber.Text = NewSerialNumber.Substring(0, 6) + Utility.IncrementSerialNumber(SerialStrings(HighSnIndex).Substring(6, 4), SerialNumberAllocated)
                    If Not OriginalsSaved Then Last_Calibration_Date = Calibration_Date
                    If Not OriginalsSaved Then LastCopyrightYear = Copyright.Substring(19, 4)
                    CopyrightYear = Year.ToString             ' Break up
                    NewCopyright = Copyright.Substring(0, 19) + CopyrightYear + Copyright.Substring(23)   ' pop in a new date
                    ' LastCopyright, LastCopyrightYear and Last_Calibration_Date are saved before
                    ' being replaced, on the first refresh only, so Cancel can put them back.
                    If Not OriginalsSaved Then LastCopyright = Copyright                'Save
                    ' OriginalsSaved is set after the first saves. Later refreshes, which every
                    ' option change triggers, then cannot overwrite the originals with values
                    ' already replaced.
                    OriginalsSaved = True
                    ' Day and month are padded to two digits, so day 5 of month 3 becomes 05/03/
                    ' followed by the four-digit year.
                    Calibration_Date = Day.ToString("00") + "/" + Month.ToString("00") + "/" + Year.ToString()
                Else
                    cbbProductName.Visible = False
                End If
            Else
                cbbProductName.Visible = False
            End If
            ' UV follows ST. While ST is clear, UV is disabled and unchecked, which raises its
            ' handler and zeroes OptionList(16).
            cbOptionUV.Enabled = cbOptionST.Checked
            If (cbOptionST.Checked = 0) Then
                cbOptionUV.Checked = 0
            End If
        Else
            ' For older devices the picker is hidden, and manufacturer and product come from the
            ' device getters rather than the device-to-manufacturer mapping. No option state is
            ' touched.
            cbbProductName.Visible = False
            tbModelNumber.Text = Utility.GetModelNumber()
            tbManufacturer.Text = Utility.GetManufacturer()
            tbSystemOptions.Text = PCB_Options
            tbCopyrightMessage.Text = Copyright
            tbSerialNumber.Text = Utility.GetSerialNumber(True)
            tbVersionNumber.Text = Utility.GetVersionNumber()
            tbProductName.Text = Utility.GetProduct(True)
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides all sixteen option code labels together.
    ''' </summary>
    Private Sub OptionCodeVisibility(ByVal Visible As Boolean)
        lCode01.Visible = Visible
        lCode23.Visible = Visible
        lCode45.Visible = Visible
        lCode67.Visible = Visible
        lCode89.Visible = Visible
        lCodeAB.Visible = Visible
        lCodeCD.Visible = Visible
        lCodeEF.Visible = Visible
        lCodeGH.Visible = Visible
        lCodeIJ.Visible = Visible
        lCodeKL.Visible = Visible
        lCodeMN.Visible = Visible
        lCodeOP.Visible = Visible
        LCodeQR.Visible = Visible
        LCodeST.Visible = Visible
        lCodeUV.Visible = Visible

    End Sub
    ''' <summary>
    ''' TextChanged also fires when InformationUpdate fills the box, so a refresh sets the flag as
    ''' well as typing does.
    ''' </summary>
    Private Sub tbManufacturer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbManufacturer.TextChanged
        ManufacturerName = Trim(tbManufacturer.Text) ' checking operation only
        ManufacturerFlag = 1
    End Sub

    ''' <summary>
    ''' Any change marks the model number as edited. The text is not copied into a shared value
    ''' here.
    ''' </summary>
    Private Sub tbModelNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbModelNumber.TextChanged
        ModelNumberFlag = 1
    End Sub

    ''' <summary>
    ''' The text TEST is ignored and leaves SerialNumber and its flag as they were. Any other text
    ''' is trimmed and becomes SerialNumber.
    ''' </summary>
    Private Sub tbSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSerialNumber.TextChanged
        If Trim(tbSerialNumber.Text) <> "TEST" Then
            SerialNumber = Trim(tbSerialNumber.Text) ' checking operation only
            SerialNumberFlag = 1
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the serial: TEST is ignored and other text becomes VersionNumber. bOkay_Click
    ''' reads VersionNumber to choose the firmware format.
    ''' </summary>
    Private Sub tbVersionNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVersionNumber.TextChanged
        If Trim(tbVersionNumber.Text) <> "TEST" Then
            VersionNumber = Trim(tbVersionNumber.Text)
            VersionNumberFlag = 1
        End If
    End Sub


    ''' <summary>
    ''' Each option handler copies its box into its OptionList slot, from 01 in slot 1 to UV in slot
    ''' 16, then refreshes. The refresh rebuilds the labels, codes and PCB_Options.
    ''' </summary>
    Private Sub cbOption01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOption01.CheckedChanged
        Dim Utility As New XPVn_Support
        OptionList(1) = cbOption01.Checked
        lCode01.Text = Utility.SetOption(1, OptionList(1))
        InformationUpdate()
    End Sub
    Private Sub cbOption23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOption23.CheckedChanged
        OptionList(2) = cbOption23.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOption45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOption45.CheckedChanged
        OptionList(3) = cbOption45.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOption67_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOption67.CheckedChanged
        OptionList(4) = cbOption67.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOption89_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOption89.CheckedChanged
        OptionList(5) = cbOption89.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionAB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionAB.CheckedChanged
        OptionList(6) = cbOptionAB.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionCD.CheckedChanged
        OptionList(7) = cbOptionCD.Checked
        InformationUpdate()

    End Sub

    Private Sub cbOptionEF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionEF.CheckedChanged
        OptionList(8) = cbOptionEF.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionGH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionGH.CheckedChanged
        OptionList(9) = cbOptionGH.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionIJ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionIJ.CheckedChanged
        OptionList(10) = cbOptionIJ.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionKL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionKL.CheckedChanged
        OptionList(11) = cbOptionKL.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionMN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionMN.CheckedChanged
        OptionList(12) = cbOptionMN.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionOP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionOP.CheckedChanged
        OptionList(13) = cbOptionOP.Checked
        InformationUpdate()
    End Sub

    Private Sub cbOptionQR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionQR.CheckedChanged
        OptionList(14) = cbOptionQR.Checked
        InformationUpdate()
    End Sub


    ''' <summary>
    ''' Changing ST also governs UV, because the refresh enables or disables UV and clears it when
    ''' ST goes off.
    ''' </summary>
    Private Sub cbOptionST_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionST.CheckedChanged
        OptionList(15) = cbOptionST.Checked
        InformationUpdate()
    End Sub

    ''' <summary>
    ''' UV may only be on while OptionList(15) is set. Otherwise the box is forced off, which raises
    ''' this handler again on the same branch, and slot 16 is zeroed.
    ''' </summary>
    Private Sub cbOptionUV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionUV.CheckedChanged

        If Not OptionList(15) Then
            cbOptionUV.Checked = False
            OptionList(16) = 0
        Else
            OptionList(16) = cbOptionUV.Checked
        End If
        InformationUpdate()

    End Sub

    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        SerialNumberAllocated = False
        CopyrightYear = LastCopyrightYear
        Copyright = LastCopyright
        Calibration_Date = Last_Calibration_Date
        Device = LastDevice ' Return to the original device
        Me.Close()

    End Sub
    ''' <summary>
    ''' Choosing a product hands the combo text to ProcessProductName.
    ''' </summary>
    Private Sub cbbProductName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbProductName.SelectedIndexChanged
        ProcessProductName(cbbProductName.Text)
    End Sub
    ''' <summary>
    ''' The entry Use Existing Serial Number leaves everything unchanged. For other names the device
    ''' code comes from the name, the system is selected and the form is refreshed. Options are
    ''' locked for product codes 1 through 16 and open otherwise, and Okay is enabled only above
    ''' access level 3.
    ''' </summary>
    Private Sub ProcessProductName(ByVal Name As String)
        Dim Utility As New XPVn_Support
        If (Name = "Use Existing Serial Number") Then
            Exit Sub
        End If
        tbProductName.Text = Name

        Device = Utility.GetProductCode(cbbProductName.Text)
        Utility.SelectSystem(Device)
        Copyright = NewCopyright ' Pop in the new or old copyright message
        InformationUpdate()
        If (Device > 0) And (Device < 17) Then
            AllowOptionChange(False)
        Else
            AllowOptionChange(True)

        End If
        If AccessLevel > 3 Then
            bOkay.Enabled = True

        Else
            bOkay.Enabled = False
        End If
        Me.Text = "Device Information " + Utility.StringAfterChar(Utility.ShowXPVnStatus(DeviceFound, Device, True), " ")
    End Sub
    ''' <summary>
    ''' Only when SerialNumberLogIndex is above zero, the current fields go into the slot at
    ''' SerialNumberLogMax and MainForm writes the log. Day and month are not padded, unlike
    ''' Calibration_Date, so day 5 of month 3 is written as 5/3/ and the year.
    ''' </summary>
    Public Sub UpdateLogFile()
        Dim Day As Integer
        Dim Month As Integer
        Dim Year As Integer

        Year = Date.Now.Year
        Month = Date.Now.Month
        Day = Date.Now.Day
        WriteIndex = SerialNumberLogMax
        If SerialNumberLogIndex > 0 Then
            SerialStrings(WriteIndex) = tbSerialNumber.Text
            VersionStrings(WriteIndex) = tbVersionNumber.Text
            ModelStrings(WriteIndex) = tbModelNumber.Text
            DateStrings(WriteIndex) = (Day.ToString + "/" + Month.ToString + "/" + Year.ToString)
            ' Str puts a leading space before a non-negative number and Trim removes it, so device
            ' 7 is stored as 7.
            DeviceStrings(WriteIndex) = Trim(Str(Device))
            MainForm.WriteSerialNumberLogFile(SerialNumberLogMax)
        End If

    End Sub

    ''' <summary>
    ''' Builds SystemInfoString from the form and shared state, sends it with UpdateModelNumber,
    ''' starts the progress bar and records the next serial. Okay is disabled afterwards, and
    ''' choosing a product enables it again.
    ''' </summary>
    Private Sub bOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOkay.Click
        Dim Year As Integer
        Dim Utility As New XPVn_Support
        Year = Date.Now.Year
        lWriteErrorMessage.Visible = False
        OutputModeData = 0
        PCB_Options = Utility.MakeOptionString
        EraseCounter = 0
        SystemInfoString(CopyRightYearIndex) = Year.ToString
        ' Mode values are written as at least two hex digits, so 10 becomes 0A and 26 becomes 1A.
        ' OutputModeData was just zeroed, so this field is written as 00.
        If OutputModeData > 15 Then SystemInfoString(OutputModeIndex) = Hex$(OutputModeData) Else SystemInfoString(OutputModeIndex) = "0" + Hex$(OutputModeData)
        If DtoaMode > 15 Then SystemInfoString(DtoaModeIndex) = Hex$(DtoaMode) Else SystemInfoString(DtoaModeIndex) = "0" + Hex$(DtoaMode)

        ' Firmware versions below 2007 take only the first eight characters of PCB_Options, and
        ' later ones take all of it.
        If Utility.GetVersion(VersionNumber) < 2007 Then
            SystemInfoString(OptionsIndex) = PCB_Options.Substring(0, 8)
        Else
            SystemInfoString(OptionsIndex) = PCB_Options
        End If

        If ExtendedMode > 15 Then SystemInfoString(ExtendedModeIndex) = Hex$(ExtendedMode) Else SystemInfoString(ExtendedModeIndex) = "0" + Hex$(ExtendedMode)
        ' Firmware 2007 and later also gets a model string. An extended model (option 15) uses
        ' Model(3). A default model uses Model(2) for a platform, or for a treadmill with IJ
        ' unchecked. A treadmill with IJ checked leaves SystemInfoString(ModelNumberIndex) as it was.
        If Utility.GetVersion(VersionNumber) >= 2007 Then
            If Not (OptionList(15)) Then
                'Default model
                If OptionList(9) Then
                    If Not (OptionList(10)) Then
                        'Treadmill / 2 system
                        SystemInfoString(ModelNumberIndex) = Model(2)
                    End If
                Else
                    'Platform
                    SystemInfoString(ModelNumberIndex) = Model(2)
                End If
            Else
                'Extended model
                SystemInfoString(ModelNumberIndex) = Model(3)
            End If
        End If

        ' The serial, manufacturer and version are taken from the boxes as shown, not from the
        ' trimmed shared values.
        SystemInfoString(SerialNumberIndex) = tbSerialNumber.Text
        SystemInfoString(TrademarkIndex) = tbManufacturer.Text
        SystemInfoString(VersionNumberIndex) = tbVersionNumber.Text
        ' Info_flag and ReadUpdatedSerialNumber are set before XPVn runs, so any code it reaches
        ' sees them set.
        Info_flag = True
        ReadUpdatedSerialNumber = True
        Utility.XPVn(UpdateModelNumber, DeviceBaudRate)
        ' False selects the Saving Info label for the progress display.
        StartProgressBarTimer(3000, False)
        ' Writing SerialNumber back raises tbSerialNumber_TextChanged, which stores the trimmed
        ' text again and sets SerialNumberFlag unless the text is TEST.
        tbSerialNumber.Text = SerialNumber
        tbModelNumber.Text = ModelNumber
        ' The next serial is characters 6–9 of the written serial plus one, formatted to 4 digits.
        ' For example, "0041" gives "0042" and "9999" gives "10000". A serial without four digits
        ' there leaves LastSerialNumber as it was.
        If tbSerialNumber.Text.Length >= 10 AndAlso Utility.TestForNonDigits(tbSerialNumber.Text.Substring(6, 4)) Then
            LastSerialNumber = (Convert.ToInt32(tbSerialNumber.Text.Substring(6, 4)) + 1).ToString("0000")
            ' The next serial is saved to the settings store at once, so it survives a restart.
            My.Settings.LastSerialNumber = LastSerialNumber
            My.Settings.Save()
        End If
        bOkay.Enabled = False

    End Sub

    ''' <summary>
    ''' Hides serial entry and the picker, resets the bar, labels it by state (False for info, True
    ''' for parameters) and starts a 30-tick countdown. The step is the timer interval
    ''' integer-divided by 30, so an interval of 300 gives 10 per tick.
    ''' </summary>
    Public Sub StartProgressBarTimer(ByVal TotalDelay As Integer, ByVal state As Boolean)
        lEnterSerialNumber.Visible = False
        tbSerialNumberInput.Visible = False
        cbbProductName.Visible = False
        pbEEPROMWrite.Value = 0
        lEEPROM.Visible = True
        If state = False Then lEEPROM.Text = "Saving Info:" Else lEEPROM.Text = "Saving Param:"
        pbEEPROMWrite.Visible = True
        EepromDelayCount = 30
        EepromStepInterval = ProgressTimer.Interval \ EepromDelayCount
        ProgressTimer.Enabled = True

    End Sub
    ''' <summary>
    ''' Each tick counts down and advances the bar. The tick that reaches zero stops the timer
    ''' without advancing, so the bar moves on 29 of the 30 ticks, reaching 290 with a step of 10.
    ''' </summary>
    Public Sub ProgressTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick
        EepromDelayCount = EepromDelayCount - 1

        If EepromDelayCount = 0 Then
            ProgressTimer.Enabled = False
        Else
            pbEEPROMWrite.Value = pbEEPROMWrite.Value + EepromStepInterval
            ProgressTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sends AllowUnconfigure through XPVn at the device baud rate. Nothing on the form changes.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Utility As New XPVn_Support
        Utility.XPVn(AllowUnconfigure, DeviceBaudRate)
    End Sub
End Class
