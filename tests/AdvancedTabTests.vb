Imports CylaTia

''' <summary>
''' xUnit makes a new instance for every test, so the constructor resets storage before each one.
''' </summary>
Public Class AdvancedTabTests

    Public Sub New()
        ResetStorage()
    End Sub

    <Fact>
    Public Sub ApplyStoresTheChangedCaptureSettingsWhichTheNextStartShows()
        ' Both values are deleted first, so the form opens with its defaults: migration disabled
        ' and existing mailboxes not migrated. Passing False makes DeleteValue ignore a value that
        ' is already absent.
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\CylaTia\CylaTia\Providers\Authentication")
            Key.DeleteValue("Capture Mode", False)
            Key.DeleteValue("Migrate Existing", False)
        End Using

        Using Centre As MigrationCentreForm = OpenMigrationCentre("Advanced")
            Dim Apply As Button = Find(Of Button)(Centre, "ApplyChangesButton")
            Dim MigrateExisting As CheckBox = Find(Of CheckBox)(Centre, "MigrateExistingCheckBox")
            Assert.True(Find(Of RadioButton)(Centre, "MigrationDisabledRadioButton").Checked)
            Assert.False(MigrateExisting.Checked)
            Assert.False(Apply.Enabled)

            Find(Of RadioButton)(Centre, "CaptureRadioButton").Checked = True
            Assert.True(Apply.Enabled)
            ' Apply is enabled only while the controls differ from what is stored. Choosing the
            ' stored radio button again disables it.
            Find(Of RadioButton)(Centre, "MigrationDisabledRadioButton").Checked = True
            Assert.False(Apply.Enabled)
            MigrateExisting.Checked = True
            Assert.True(Apply.Enabled)
            Find(Of RadioButton)(Centre, "CaptureRadioButton").Checked = True
            ' After applying, the controls match storage again, so Apply is disabled.
            Apply.PerformClick()
            Assert.False(Apply.Enabled)
        End Using

        ' The capture choice is stored as 1 under "Capture Mode" and the checkbox as a Boolean
        ' under "Migrate Existing". A second open reads both back, with Apply disabled.
        Assert.Equal(1, CylaTiaRegistry.GetValue("Providers\Authentication", "Capture Mode", 0))
        Assert.True(CylaTiaRegistry.GetBooleanValue("Providers\Authentication", "Migrate Existing", False))
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Advanced")
            Assert.True(Find(Of RadioButton)(Centre, "CaptureRadioButton").Checked)
            Assert.True(Find(Of CheckBox)(Centre, "MigrateExistingCheckBox").Checked)
            Assert.False(Find(Of Button)(Centre, "ApplyChangesButton").Enabled)
        End Using
    End Sub

End Class
