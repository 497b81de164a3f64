Imports System.IO
Imports Microsoft.Win32
Imports Teldato.Utils

''' <summary>Settings in the registry and the layout store; test.sh points both at a temporary HOME.</summary>
Public Class SettingsTests

    ''' <summary>Writes a value and closes the key, which stores it, as the library's own calls do.</summary>
    Private Shared Sub WriteValue(hive As RegistryHive, path As String, name As String, value As Object)
        ' The 64-bit view is opened explicitly and the subkey is created if it is absent; a
        ' Nothing name creates only the key, which is what the category test needs.
        Using key = RegistryKey.OpenBaseKey(hive, RegistryView.Registry64).CreateSubKey(path)
            If name IsNot Nothing Then key.SetValue(name, value)
        End Using
    End Sub

    <Fact>
    Public Sub GetSettingLooksUpPolicyMachineAndUserKeysByPriority()
        Const App As String = "OrderApp"
        ' With no key present, the lookup returns the default and marks it as DefaultValue.
        Assert.Equal(Settings.SettingType.DefaultValue, Settings.GetSetting("Mode", Nothing, "d", Settings.SettingPriority.User, App).SettingType)
        Assert.Equal("d", Settings.GetSetting("Mode", Nothing, "d", Settings.SettingPriority.User, App).Value)

        WriteValue(RegistryHive.LocalMachine, "Software\Teldato.net\" & App, "Mode", "machine")
        WriteValue(RegistryHive.CurrentUser, "Software\Teldato.net\" & App, "Mode", "user")
        ' When both plain keys hold the value, User priority takes the user key and Machine
        ' priority takes the machine key.
        Dim user = Settings.GetSetting("Mode", Nothing, "d", Settings.SettingPriority.User, App)
        Assert.Equal({"user", Settings.SettingType.User.ToString}, {CStr(user.Value), user.SettingType.ToString})
        Dim machine = Settings.GetSetting("Mode", Nothing, "d", Settings.SettingPriority.Machine, App)
        Assert.Equal({"machine", Settings.SettingType.Machine.ToString}, {CStr(machine.Value), machine.SettingType.ToString})

        ' Policy keys hold Integer values, so the results are compared as an Object array with 1
        ' and 0 below.
        WriteValue(RegistryHive.LocalMachine, "Software\Policies\Teldato.net\" & App, "Mode", 0)
        WriteValue(RegistryHive.CurrentUser, "Software\Policies\Teldato.net\" & App, "Mode", 1)
        ' Policy keys win over the plain keys at either priority: User priority returns the user
        ' policy value 1, and Machine priority returns the machine policy value 0.
        user = Settings.GetSetting("Mode", Nothing, "d", Settings.SettingPriority.User, App)
        Assert.Equal({1, Settings.SettingType.UserPolicy}, {user.Value, user.SettingType})
        machine = Settings.GetSetting("Mode", Nothing, "d", Settings.SettingPriority.Machine, App)
        Assert.Equal({0, Settings.SettingType.MachinePolicy}, {machine.Value, machine.SettingType})
    End Sub

    <Fact>
    Public Sub SetSettingsWriteUserAndMachineKeys()
        Const App As String = "WriteApp"
        ' The second argument is a category, stored as a subkey of the product key.
        Settings.SetUserSetting("Color", "Window", "blue", RegistryValueKind.String, App)
        Dim found = Settings.GetSetting("Color", "Window", "none", Settings.SettingPriority.User, App)
        Assert.Equal({"blue", Settings.SettingType.User.ToString}, {CStr(found.Value), found.SettingType.ToString})
        ' Writing Nothing removes the value, so the lookup falls back to the default "none".
        Settings.SetUserSetting("Color", "Window", Nothing, RegistryValueKind.String, App)
        Assert.Equal("none", Settings.GetSetting("Color", "Window", "none", Settings.SettingPriority.User, App).Value)

        Settings.SetMachineSetting("Server", "Db", "db1", RegistryValueKind.String, App)
        found = Settings.GetSetting("Server", "Db", Nothing, Settings.SettingPriority.Machine, App)
        Assert.Equal({"db1", Settings.SettingType.Machine.ToString}, {CStr(found.Value), found.SettingType.ToString})
    End Sub

    <Fact>
    Public Sub GetCategoriesListsMachineSubkeysOrUserSubkeys()
        Const App As String = "CategoryApp"
        ' Before any category key exists, the result is Nothing rather than an empty list.
        Assert.Null(Settings.GetCategories(Nothing, Nothing, Settings.SettingPriority.Machine, App))
        WriteValue(RegistryHive.LocalMachine, "Software\Teldato.net\" & App & "\Printers\Front", Nothing, Nothing)
        WriteValue(RegistryHive.LocalMachine, "Software\Teldato.net\" & App & "\Printers\Back", Nothing, Nothing)
        ' Mono keeps registry key names in lower case.
        Assert.Equal({"back", "front"}, Settings.GetCategories("Printers", Nothing, Settings.SettingPriority.Machine, App).Select(Function(n) n.ToLower).OrderBy(Function(n) n))
        ' A category path with a backslash creates nested subkeys, and the user listing shows only
        ' Desk, not the machine's Front and Back.
        Settings.SetUserSetting("Model", "Printers\Desk", "P1", RegistryValueKind.String, App)
        Assert.Equal({"desk"}, Settings.GetCategories("Printers", Nothing, Settings.SettingPriority.User, App).Select(Function(n) n.ToLower))
    End Sub

    <Fact>
    Public Sub ApplicationNameAndCommonSettingsUseTheProductKey()
        ' A blank name falls back to the product name.
        Settings.ApplicationName = "  "
        Assert.Equal(My.Application.Info.ProductName, Settings.ApplicationName)
        Settings.ApplicationName = "CommonApp"
        Try
            ' With nothing stored, the return address is empty and AutoSendErrorReport defaults to
            ' True.
            Assert.Equal("", Settings.CommonSettings.ErrorReportReturnMailAddress)
            Settings.CommonSettings.ErrorReportReturnMailAddress = "support@example.com"
            Assert.Equal("support@example.com", Settings.CommonSettings.ErrorReportReturnMailAddress)
            Assert.True(Settings.CommonSettings.AutoSendErrorReport.Value)
            Settings.CommonSettings.AutoSendErrorReport.Value = False
            Assert.False(Settings.CommonSettings.AutoSendErrorReport.Value)
            Assert.False(Settings.CommonSettings.AutoSendErrorReport.IsLockedByAdmin)
            ' A user policy value of 1 locks the setting: IsLockedByAdmin becomes True, and Value
            ' reads True despite the False written above.
            WriteValue(RegistryHive.CurrentUser, "Software\Policies\Teldato.net\CommonApp", "AutoSendErrorReport", 1)
            Assert.True(Settings.CommonSettings.AutoSendErrorReport.IsLockedByAdmin)
            Assert.True(Settings.CommonSettings.AutoSendErrorReport.Value)
        Finally
            ' ApplicationName is shared state, so Finally resets it even when an assertion fails,
            ' keeping other tests off the CommonApp keys.
            Settings.ApplicationName = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub UserAppRegistryKeyCreatesTheProductKey()
        Using key = Settings.UserAppRegistryKey("KeyApp")
            key.SetValue("x", "1")
        End Using
        ' The key lands at Software\Teldato.net\<name> under the current user.
        Assert.Equal("1", Registry.CurrentUser.OpenSubKey("Software\Teldato.net\KeyApp").GetValue("x"))
    End Sub

    <Fact>
    Public Sub StoreIdMovesTheLayoutStoreAndTakesItsLayouts()
        ' StoreID is shared state, so Nothing is set first to start from the default Layout
        ' folder.
        Settings.StoreID = Nothing
        Try
            Dim product = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Teldato.net", My.Application.Info.ProductName)
            Assert.Equal(Settings.ApplicationData & "\Layout", Settings.LayoutStore)
            ' The call returns the file path and also creates the store folder, which the next
            ' check relies on.
            Dim layout = Settings.LayoutXMLStore("Main_grid_1")
            Assert.Equal(Settings.LayoutStore & "\Main_grid_1.xml", layout)
            Assert.True(Directory.Exists(Path.Combine(product, "Layout")))
            File.WriteAllText(layout, "<x/>")

            ' The embedded null character is dropped from the folder name, so "Store" & ChrW(0) &
            ' "2" gives Store2.
            Settings.StoreID = "Store" & ChrW(0) & "2"
            Assert.Equal(Settings.ApplicationData & "\Store2", Settings.LayoutStore)
            ' Changing StoreID moves the layout files already in the old store into the new
            ' folder.
            Assert.Equal("<x/>", File.ReadAllText(Path.Combine(product, "Store2", "Main_grid_1.xml")))

            ' Only the current store folder is deleted; the default Layout folder remains.
            Settings.ClearXMLLayouts()
            Assert.False(Directory.Exists(Path.Combine(product, "Store2")))
            Assert.True(Directory.Exists(Path.Combine(product, "Layout")))
        Finally
            Settings.StoreID = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ClearAllUserSettingsRemovesKeyAndFolder()
        Settings.UserAppRegistryKey.SetValue("x", "1")
        Dim folder = Settings.ApplicationData
        Directory.CreateDirectory(folder)
        Settings.ClearAllUserSettings()
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Teldato.net\" & My.Application.Info.ProductName))
        Assert.False(Directory.Exists(folder))
    End Sub

    <Fact>
    Public Sub WindowSizeIsSavedAndRestored()
        ' A Manual start position keeps the given bounds when the form is shown, so exactly 120,
        ' 80, 400, 300 is saved.
        Using saved As New Form With {.Name = "SizedWindow", .StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(120, 80, 400, 300)}
            saved.Show()
            Settings.Window_SaveSize(saved)
        End Using
        ' The second form has the same Name as the first and gets the first one's bounds back.
        Using restored As New Form With {.Name = "SizedWindow", .StartPosition = FormStartPosition.Manual}
            restored.Show()
            Settings.Window_RestoreSize(restored)
            Assert.Equal(New Rectangle(120, 80, 400, 300), restored.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub ExportUserDataZipsTheUserFolder()
        Dim layout = Settings.LayoutXMLStore("Export_grid_1")
        File.WriteAllText(layout, "<layout/>")
        Dim zip = Path.Combine(TestFolders.NewTempFolder(), "export.zip")
        Assert.True(Settings.ExportUserData(zip))
        Using archive As New ICSharpCode.SharpZipLib.Zip.ZipFile(zip)
            ' Entry names use forward slashes and sit under UserAppDataRoaming, then the product
            ' name, then Layout.
            Dim entry = archive.GetEntry("UserAppDataRoaming/" & My.Application.Info.ProductName & "/Layout/Export_grid_1.xml")
            Assert.NotNull(entry)
            Using reader As New StreamReader(archive.GetInputStream(entry))
                Assert.Equal("<layout/>", reader.ReadToEnd)
            End Using
        End Using
        ' When the target folder does not exist, export returns False rather than throwing.
        Assert.False(Settings.ExportUserData(Path.Combine(TestFolders.NewTempFolder(), "missing", "export.zip")))
    End Sub

    <Fact>
    Public Sub MultiLayoutZipsLayoutsAndStoresThem()
        ' One layout is empty, to show that an empty array survives the zip round trip.
        Dim layouts As New Dictionary(Of String, Byte()) From {{"Main_grid_1", {1, 2, 3}}, {"Main_layout_8", {}}}
        Dim zipped = Settings.MultiLayout.LayoutsToByte(layouts)
        Dim back = Settings.MultiLayout.ByteToLayouts(zipped)
        Assert.Equal(New Byte() {1, 2, 3}, back("Main_grid_1"))
        Assert.Empty(back("Main_layout_8"))
        ' An empty byte array gives Nothing.
        Assert.Null(Settings.MultiLayout.ByteToLayouts({}))

        Settings.ClearXMLLayouts()
        Settings.MultiLayout.SaveLayouts(zipped, "Team")
        ' Loading returns the bytes that were saved, and after DeleteLayouts it gives Nothing.
        Assert.Equal(zipped, Settings.MultiLayout.LoadLayouts("Team"))
        Settings.MultiLayout.DeleteLayouts("Team")
        Assert.Null(Settings.MultiLayout.LoadLayouts("Team"))
    End Sub

End Class
