''' <summary>
''' Lets the user view and edit five slots each of model, manufacturer, platform version and
''' treadmill version text. On load, the form copies slots 1 to 5 of the Model, Manuf,
''' PlatformVersionNumber and TreadmillVersionNumber arrays into its text boxes. OK copies the boxes
''' back into those arrays, mirrors the arrays into the matching My.Settings entries, saves, and
''' closes. Cancel only closes, so edits are discarded. Slot n of each array matches the text box
''' and setting whose name ends in n.
''' </summary>
Public Class SystemParameters
    ''' <summary>
    ''' The boxes are refilled from the arrays on every load, so the form shows the array values
    ''' current at that moment.
    ''' </summary>
    Private Sub SystemParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbModel1.Text = Model(1)
        tbModel2.Text = Model(2)
        tbModel3.Text = Model(3)
        tbModel4.Text = Model(4)
        tbModel5.Text = Model(5)
        tbManufacturer1.Text = Manuf(1)
        tbManufacturer2.Text = Manuf(2)
        tbManufacturer3.Text = Manuf(3)
        tbManufacturer4.Text = Manuf(4)
        tbManufacturer5.Text = Manuf(5)
        tbPlatformVersion1.Text = PlatformVersionNumber(1)
        tbPlatformVersion2.Text = PlatformVersionNumber(2)
        tbPlatformVersion3.Text = PlatformVersionNumber(3)
        tbPlatformVersion4.Text = PlatformVersionNumber(4)
        tbPlatformVersion5.Text = PlatformVersionNumber(5)
        tbTreadmillVersion1.Text = TreadmillVersionNumber(1)
        tbTreadmillVersion2.Text = TreadmillVersionNumber(2)
        tbTreadmillVersion3.Text = TreadmillVersionNumber(3)
        tbTreadmillVersion4.Text = TreadmillVersionNumber(4)
        tbTreadmillVersion5.Text = TreadmillVersionNumber(5)
    End Sub

    ''' <summary>
    ''' The arrays are written before the settings because each setting below takes its value from
    ''' an array slot rather than from a text box.
    ''' </summary>
    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOk.Click
        Model(1) = tbModel1.Text
        Model(2) = tbModel2.Text
        Model(3) = tbModel3.Text
        Model(4) = tbModel4.Text
        Model(5) = tbModel5.Text
        Manuf(1) = tbManufacturer1.Text
        Manuf(2) = tbManufacturer2.Text
        Manuf(3) = tbManufacturer3.Text
        Manuf(4) = tbManufacturer4.Text
        Manuf(5) = tbManufacturer5.Text
        PlatformVersionNumber(1) = tbPlatformVersion1.Text
        PlatformVersionNumber(2) = tbPlatformVersion2.Text
        PlatformVersionNumber(3) = tbPlatformVersion3.Text
        PlatformVersionNumber(4) = tbPlatformVersion4.Text
        PlatformVersionNumber(5) = tbPlatformVersion5.Text
        TreadmillVersionNumber(1) = tbTreadmillVersion1.Text
        TreadmillVersionNumber(2) = tbTreadmillVersion2.Text
        TreadmillVersionNumber(3) = tbTreadmillVersion3.Text
        TreadmillVersionNumber(4) = tbTreadmillVersion4.Text
        TreadmillVersionNumber(5) = tbTreadmillVersion5.Text


        ' Property names differ from the array names (ModNum for Model, Manufact for Manuf,
        ' PlatVers, TreadVers), but the slot number still lines up.
        My.Settings.ModNum1 = Model(1)
        My.Settings.ModNum2 = Model(2)
        My.Settings.ModNum3 = Model(3)
        My.Settings.ModNum4 = Model(4)
        My.Settings.ModNum5 = Model(5)
        My.Settings.Manufact1 = Manuf(1)
        My.Settings.Manufact2 = Manuf(2)
        My.Settings.Manufact3 = Manuf(3)
        My.Settings.Manufact4 = Manuf(4)
        My.Settings.Manufact5 = Manuf(5)
        My.Settings.PlatVers1 = PlatformVersionNumber(1)
        My.Settings.PlatVers2 = PlatformVersionNumber(2)
        My.Settings.PlatVers3 = PlatformVersionNumber(3)
        My.Settings.PlatVers4 = PlatformVersionNumber(4)
        My.Settings.PlatVers5 = PlatformVersionNumber(5)
        My.Settings.TreadVers1 = TreadmillVersionNumber(1)
        My.Settings.TreadVers2 = TreadmillVersionNumber(2)
        My.Settings.TreadVers3 = TreadmillVersionNumber(3)
        My.Settings.TreadVers4 = TreadmillVersionNumber(4)
        My.Settings.TreadVers5 = TreadmillVersionNumber(5)
        ' Writes every setting assigned above to storage in one call, before the form closes.
        My.Settings.Save()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves the arrays and settings untouched, because only bOk_Click writes them.
    ''' </summary>
    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub
End Class
