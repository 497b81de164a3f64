' Keeps per-user and per-machine settings in the Windows registry and keeps window sizes and
' control layouts for the current user. Every layout method gets its file path from
' LayoutXMLStore, which builds on LayoutStore, which in turn depends on StoreID. Changing StoreID
' therefore sends later saves and restores to another folder. GetSetting resolves a value in
' tiers: machine policy, then user policy, then machine, then user, then the caller's default. The
' SetXxxSetting methods write only the non-policy tiers. Option Compare Text makes the = and <>
' string comparisons here case-insensitive, and this includes the group and item name matching
' when a TileControl layout is restored.
Option Compare Text

Imports Microsoft.Win32
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking


Partial Public Class Settings

#Region "Settings (Properties)"

    ''' <summary>
    ''' Backing field for StoreID. Once the setter has run, it never contains characters from
    ''' Path.GetInvalidPathChars.
    ''' </summary>
    Private Shared _StoreID As String

    Public Shared Property StoreID As String
        Get
            Return _StoreID
        End Get
        Set(value As String)
            ' LayoutStore is read before the assignment because it is computed from StoreID, so
            ' this captures the folder of the previous store.
            Dim OldStore As String = LayoutStore
            _StoreID = value

            'Ungültige Zeichen entfernen
            If _StoreID IsNot Nothing Then
                ' Path.GetInvalidPathChars does not include the backslash, so a StoreID such as
                ' "a\b" keeps it and selects a nested folder.
                For Each c As Char In Path.GetInvalidPathChars()
                    _StoreID = _StoreID.Replace(CStr(c), "")
                Next
            End If

            'Neuen Ordner anlegen und bestehende Layouts übernehmen
            If Not Directory.Exists(LayoutStore) Then
                ' Files are copied only when the new store folder does not exist yet. Switching to
                ' a store that already has a folder leaves both folders as they are.
                Directory.CreateDirectory(LayoutStore)
                If Directory.Exists(OldStore) Then
                    For Each OldFile As String In Directory.GetFiles(OldStore, "*.*", SearchOption.AllDirectories)
                        ' Each file keeps its path relative to the old store. Example:
                        ' "...\Layout\Main_gridView1_2.xml" with OldStore "...\Layout" becomes
                        ' LayoutStore & "\Main_gridView1_2.xml".
                        File.Copy(OldFile, LayoutStore & OldFile.Remove(0, OldStore.Length))
                    Next
                End If
            End If
        End Set
    End Property

    Private Shared _ApplicationName As String


    Public Shared Property ApplicationName As String
        Get
            ' A null or whitespace-only name counts as unset, and the assembly's ProductName is
            ' returned instead. The overloads of GetSetting, GetCategories, SetUserSetting and
            ' SetMachineSetting that take no application id use this value.
            If String.IsNullOrWhiteSpace(_ApplicationName) Then
                Return My.Application.Info.ProductName
            Else
                Return _ApplicationName
            End If
        End Get
        Set(value As String)
            ' Whitespace is stored as Nothing, so the getter falls back to ProductName and never
            ' returns the blank text.
            If String.IsNullOrWhiteSpace(value) Then
                _ApplicationName = Nothing
            Else
                _ApplicationName = value
            End If
        End Set
    End Property


    Private Shared _DB_GUID As String

    Public Shared Property DB_GUID As String
        Get
            Return _DB_GUID
        End Get
        Set(value As String)
            _DB_GUID = value
        End Set
    End Property
#End Region

#Region "Reset User Settings"

    ''' <summary>
    ''' Removes the current user's registry key tree and roaming folder for ProductName. It does not
    ''' use ApplicationName. Each step has its own Try, so a failed registry delete still lets the
    ''' folder delete run. Errors are only shown in a message box.
    ''' </summary>
    Public Shared Sub ClearAllUserSettings()
        Try
            Dim reg As RegistryKey
            reg = My.Computer.Registry.CurrentUser
            ' CreateSubKey is used to open the parent keys, so "Software\Teldato.net" is created
            ' if it is missing. After that, only the product subtree is deleted.
            reg = reg.CreateSubKey("Software")
            reg = reg.CreateSubKey("Teldato.net")
            ' DeleteSubKeyTree throws when the product key does not exist. In that case the
            ' message box appears and the method continues with the folder.
            reg.DeleteSubKeyTree(My.Application.Info.ProductName)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try

        Try
            ' This folder contains LayoutStore for every StoreID, so all XML layouts and
            ' multi-layout zips of all stores are deleted as well.
            Dim Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Teldato.net\" & My.Application.Info.ProductName
            If Directory.Exists(Folder) Then
                Directory.Delete(Folder, True)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

#Region "Create Store"

    ''' <summary>
    ''' Without a StoreID the folder is
    ''' "&lt;AppData&gt;\Teldato.net\&lt;ProductName&gt;\Layout". With StoreID "X" it is
    ''' "...\&lt;ProductName&gt;\X".
    ''' </summary>
    Public Shared ReadOnly Property LayoutStore As String
        Get
            Dim Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Teldato.net\" & My.Application.Info.ProductName
            ' The path is recomputed on every read and nothing is cached. A change to StoreID
            ' affects the next layout save or restore at once. This getter does not create the
            ' folder; LayoutXMLStore and MultiLayout.SaveLayouts do.
            If String.IsNullOrWhiteSpace(StoreID) Then
                Return Folder & "\Layout"
            Else
                Return Folder & "\" & StoreID
            End If
        End Get
    End Property

    ''' <summary>
    ''' Deletes only the folder of the current store, together with any multi-layout zips in it.
    ''' Folders of other StoreIDs and the registry stay untouched.
    ''' </summary>
    Public Shared Sub ClearXMLLayouts()
        Try
            Dim Folder As String = LayoutStore
            If Directory.Exists(Folder) Then
                Directory.Delete(Folder, True)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region


#End Region

#Region "User- / MachineRegistryKey, ApplicationData, TempStore"
    ''' <summary>
    ''' Returns RegistryKey "CurrentUser\Software\Teldato.net\<ProductName>"
    ''' </summary>
    ''' <param name="myApplicationName">If Nothing, then the ProductName is used.</param>
    ''' <remarks>If no key exist, a new one is created.</remarks>
    Public Shared ReadOnly Property UserAppRegistryKey(Optional myApplicationName As String = Nothing) As RegistryKey
        Get
            Dim reg As RegistryKey
            ' A Nothing argument selects ProductName. An empty string does not, and would open the
            ' "Teldato.net" key itself.
            If myApplicationName Is Nothing Then myApplicationName = My.Application.Info.ProductName
            reg = My.Computer.Registry.CurrentUser
            reg = reg.CreateSubKey("Software")
            reg = reg.CreateSubKey("Teldato.net")
            ' Every segment is opened with CreateSubKey, so the key always exists afterwards and
            ' is writable. Callers close the returned key, as Window_RestoreSize and
            ' Window_SaveSize do.
            Return reg.CreateSubKey(myApplicationName)
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing or RegistryKey "HKEY_Current_User\Software\Policies\Teldato.net\<ProductName>"
    ''' </summary>
    ''' <param name="myApplicationName">If Nothing, then the ProductName is used.</param>
    ''' <remarks>Use KayValue Kind = REG_SZ or REG_DWORD for Machine based Policy</remarks>
    Public Shared ReadOnly Property UserPolicyRegistryKey(Optional myApplicationName As String = Nothing) As RegistryKey
        Get
            Dim reg As RegistryKey
            If myApplicationName Is Nothing Then myApplicationName = My.Application.Info.ProductName
            reg = My.Computer.Registry.CurrentUser
            ' OpenSubKey returns Nothing when the key is missing, so callers must check for
            ' Nothing. The key is opened read-only (False).
            Return reg.OpenSubKey("Software\\Policies\\Teldato.net\\" & myApplicationName, False)
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing or RegistryKey "HKEY_LOCAL_MACHINE\Software\Policies\Teldato.net\<ProductName>"
    ''' </summary>
    ''' <param name="myApplicationName">If Nothing, then the ProductName is used.</param>
    ''' <remarks>Use KayValue Kind = REG_SZ or REG_DWORD for Machine based Policy</remarks>
    Public Shared ReadOnly Property MachinePolicyRegistryKey(Optional myApplicationName As String = Nothing) As RegistryKey
        Get
            Dim reg As RegistryKey
            If myApplicationName Is Nothing Then myApplicationName = My.Application.Info.ProductName
            reg = My.Computer.Registry.LocalMachine
            ' Same lookup as UserPolicyRegistryKey, but under HKEY_LOCAL_MACHINE, in the registry
            ' view the process uses by default.
            Return reg.OpenSubKey("Software\\Policies\\Teldato.net\\" & myApplicationName, False)
        End Get
    End Property

    ''' <summary>
    ''' Returns "%USERPROFILE%\Application Data\Teldato.net\<ProductName>"
    ''' </summary>
    Public Shared ReadOnly Property ApplicationData As String
        Get
            ' Same base folder that ClearAllUserSettings deletes and ExportUserData archives. It
            ' always uses ProductName.
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Teldato.net\" & My.Application.Info.ProductName
        End Get
    End Property

    ''' <summary>
    ''' Returns "%ALLUSERSPROFILE%\Application Data\Teldato.net\<ProductName>"
    ''' </summary>
    Public Shared ReadOnly Property CommonApplicationData As String
        Get
            ' Shared by all users of the machine. Nothing here creates the folder.
            Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Teldato.net\" & My.Application.Info.ProductName
        End Get
    End Property

#End Region

#Region "Fenster"
    ''' <summary>
    ''' Restores a top-level form from the "FensterStatus" value that Window_SaveSize wrote under
    ''' the form's Name, in the form "Width|Height|Left|Top|WindowState". If nothing is saved, or
    ''' the saved centre is not inside a screen's working area, the form is centred on its current
    ''' screen instead. MDI children are skipped entirely.
    ''' </summary>
    Public Shared Sub Window_RestoreSize(ByRef Window As System.Windows.Forms.Form)
        Debugging.WriteLine("Settings.Window_RestoreSize - Start")
        If Window.MdiParent IsNot Nothing Then
            Debugging.WriteLine("Settings.Window_RestoreSize - Ende")
            Exit Sub
        End If

        Try
            Dim appKey As Microsoft.Win32.RegistryKey = UserAppRegistryKey
            Dim reg As Microsoft.Win32.RegistryKey = appKey.CreateSubKey("FensterStatus")
            Dim parts() As String
            Dim key As String
            ' The default "" covers a form that was never saved. The keys are closed right after
            ' reading, before any parsing can throw.
            key = reg.GetValue(Window.Name, "")
            reg.Close()
            appKey.Close()
            If key <> "" Then
                parts = key.Split("|")
                ' The centre of the saved rectangle is Left + Width/2 and Top + Height/2. Example:
                ' "800|600|100|50|0" gives (500, 350).
                Dim restorePoint As New Point(CInt(CDbl(parts(2)) + CDbl(parts(0)) / 2), CInt(CDbl(parts(3)) + CDbl(parts(1)) / 2))
                ' Screen.FromPoint also returns a screen for a point outside every display, namely
                ' the nearest one. The Contains check is what rejects positions from a monitor
                ' that is no longer there.
                Dim restoreScreen = Screen.FromPoint(restorePoint)
                If restoreScreen.WorkingArea.Contains(restorePoint) Then
                    Window.Width = CInt(parts(0))
                    Window.Height = CInt(parts(1))
                    Window.Left = CInt(parts(2))
                    Window.Top = CInt(parts(3))
                    ' The stored number is cast back to FormWindowState (0 normal, 1 minimized, 2
                    ' maximized).
                    Window.WindowState = CInt(parts(4))
                    Debugging.WriteLine("Settings.Window_RestoreSize - Ende")
                    Exit Sub
                End If
            End If

            'Auszentrieren
            Dim oldpoint As New Point(Window.Left + Window.Width / 2, Window.Top + Window.Height / 2)

            ' The current centre of the form picks which screen to centre on.
            Dim oldscreen = Screen.FromPoint(oldpoint)
            ' Reached when nothing was saved or the saved centre is off-screen. The window is
            ' centred in its screen's working area. Example: left 0, width 1920 and window width
            ' 800 give Left 560.
            Window.Left = oldscreen.WorkingArea.Left + (oldscreen.WorkingArea.Width - Window.Width) / 2
            ' Vertical counterpart of the centring above. Example: a working area with top 0,
            ' height 1040 and a window height 600 gives Top 220.
            Window.Top = oldscreen.WorkingArea.Top + (oldscreen.WorkingArea.Height - Window.Height) / 2

        Catch ex As Exception
            ' Parse errors, for example fewer than five parts or a part that is not a number, are
            ' only logged. Any properties already assigned by then stay assigned.
            Debugging.WriteLine("Settings.Window_RestoreSize - Fehler")
            Debugging.WriteLine(ex.Message())
        End Try
        Debugging.WriteLine("Settings.Window_RestoreSize - Ende")
    End Sub

    ''' <summary>
    ''' Writes the form's current bounds and state under its Name in HKCU
    ''' "...\&lt;ProductName&gt;\FensterStatus". Forms that share a Name therefore share one entry.
    ''' MDI children are not saved, just as Window_RestoreSize skips them.
    ''' </summary>
    Public Shared Sub Window_SaveSize(ByRef Window As System.Windows.Forms.Form)
        Debugging.WriteLine("Settings.Window_SaveSize - Start")
        If Window.MdiParent IsNot Nothing Then
            Exit Sub
        End If

        Dim reg As Microsoft.Win32.RegistryKey
        Dim key As String = ""

        ' The result looks like "800|600|100|50|0". Window_RestoreSize depends on this exact field
        ' order.
        key &= Window.Width
        key &= "|"
        key &= Window.Height
        key &= "|"
        key &= Window.Left
        key &= "|"
        key &= Window.Top
        key &= "|"
        key &= Window.WindowState

        Dim appKey As Microsoft.Win32.RegistryKey = UserAppRegistryKey
        reg = appKey.CreateSubKey("FensterStatus")
        ' Nothing here catches registry errors, so they reach the caller.
        reg.SetValue(Window.Name, key, Microsoft.Win32.RegistryValueKind.String)
        reg.Close()
        appKey.Close()
        Debugging.WriteLine("Settings.Window_SaveSize - Ende")
    End Sub
#End Region

#Region "XML - Layout"

#Region "DevExpress Modules"
#Region "Save Layout GridView/ TreeView"
    ''' <summary>
    ''' The file name is WindowName_ViewName_LayoutVersion.xml. Example: "Main", "gridView1" and
    ''' version "2" give "&lt;LayoutStore&gt;\Main_gridView1_2.xml". Raising LayoutVersion makes
    ''' restores look for a new file, so older files are ignored and not loaded. Save errors are not
    ''' caught.
    ''' </summary>
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef Grid As GridView)
        Dim File As String = LayoutXMLStore(WindowName & "_" & Grid.Name & "_" & Grid.OptionsLayout.LayoutVersion)
        Grid.SaveLayoutToXml(File)
    End Sub
#End Region
#Region "Restore Layout GridView/ TreeView"
    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef Grid As GridView)
        Try
            ' Uses the same name rule as the save overload, so a layout is found again only while
            ' window name, view name and LayoutVersion all match.
            Dim File As String = LayoutXMLStore(WindowName & "_" & Grid.Name & "_" & Grid.OptionsLayout.LayoutVersion)
            ' When there is no file, the view keeps its designer layout and no message appears.
            If System.IO.File.Exists(File) Then
                Grid.RestoreLayoutFromXml(File)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r ein GridView. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try
    End Sub
#End Region

#Region "Save Layout LayoutView"
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef Grid As DevExpress.XtraGrid.Views.Layout.LayoutView)
        ' Same naming scheme as the GridView overload. A LayoutView and a GridView with the same
        ' Name and version would write to the same file.
        Dim File As String = LayoutXMLStore(WindowName & "_" & Grid.Name & "_" & Grid.OptionsLayout.LayoutVersion)
        Grid.SaveLayoutToXml(File)
    End Sub
#End Region
#Region "Restore Layout LayoutView"
    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef Grid As DevExpress.XtraGrid.Views.Layout.LayoutView)
        Try
            Dim File As String = LayoutXMLStore(WindowName & "_" & Grid.Name & "_" & Grid.OptionsLayout.LayoutVersion)
            If System.IO.File.Exists(File) Then
                Grid.RestoreLayoutFromXml(File)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r eine LayoutView. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try
    End Sub
#End Region

#Region "NavBar"
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef NavBar As DevExpress.XtraNavBar.NavBarControl)
        ' Uses the NavBarControl's own LayoutVersion in the file name, with the same naming
        ' pattern as the views.
        Dim File As String = LayoutXMLStore(WindowName & "_" & NavBar.Name & "_" & NavBar.LayoutVersion)
        NavBar.SaveToXml(File)
    End Sub

    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef NavBar As DevExpress.XtraNavBar.NavBarControl)
        Try
            Dim File As String = LayoutXMLStore(WindowName & "_" & NavBar.Name & "_" & NavBar.LayoutVersion)
            If System.IO.File.Exists(File) Then
                NavBar.RestoreFromXml(File)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r eine NavBar. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try
    End Sub
#End Region

#Region "DockManager"
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef DockManager As DockManager)
        ' The control name is not part of the file name, so each WindowName keeps a single
        ' DockManager layout.
        Dim File As String = LayoutXMLStore(WindowName & "_DockManager_" & DockManager.LayoutVersion)
        DockManager.SaveLayoutToXml(File)
    End Sub

    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef DockManager As DockManager)
        Try
            Dim File As String = LayoutXMLStore(WindowName & "_DockManager_" & DockManager.LayoutVersion)
            If System.IO.File.Exists(File) Then
                DockManager.RestoreLayoutFromXml(File)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r einen DockManager. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try
    End Sub
#End Region

#Region "TileControl"
    ''' <summary>
    ''' TileControl layouts are written as custom XML by DevExpress_SaveLayoutToString. The file
    ''' name carries no version. Any exception is swallowed, so a failed save is silent.
    ''' </summary>
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef Tile As DevExpress.XtraEditors.TileControl)
        Try
            Dim File As String
            Dim XML As String = DevExpress_SaveLayoutToString(Tile)
            File = LayoutXMLStore(WindowName & "_" & Tile.Name)
            System.IO.File.WriteAllText(File, XML, System.Text.Encoding.UTF8)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds XML of the form TileControl/Control/ItemSize plus Groups/Group/Items/Item by
    ''' concatenating strings. DevExpress_RestoreLayoutFromString reads it back. Names, texts and
    ''' tags are wrapped in CDATA. Visible and IsLarge are written as "True"/"False", which
    ''' Boolean.TryParse accepts.
    ''' </summary>
    Public Shared Function DevExpress_SaveLayoutToString(Tile As DevExpress.XtraEditors.TileControl) As String
        Dim XML As String = "<TileControl>"
        XML &= "<Control>"
        XML &= "<ItemSize>" & Tile.ItemSize.ToString & "</ItemSize>"
        XML &= "</Control>"
        XML &= "<Groups>"

        For Each CurrentGroup As DevExpress.XtraEditors.TileGroup In Tile.Groups
            XML &= "<Group>"
            Dim GroupName As String = CurrentGroup.Name
            ' An unnamed group is saved under a fresh GUID. On restore that GUID takes the next
            ' unnamed group that is not placed yet.
            If String.IsNullOrWhiteSpace(GroupName) Then
                GroupName = Guid.NewGuid.ToString
            End If
            XML &= "<Name><![CDATA[" & GroupName & "]]></Name>"
            XML &= "<Text><![CDATA[" & CurrentGroup.Text & "]]></Text>"
            XML &= "<Visible>" & CurrentGroup.Visible.ToString & "</Visible>"
            ' Only tags that are strings are kept, because the restore side puts the text back
            ' into Tag as a String. Tags of other types are left out of the XML.
            If CurrentGroup.Tag IsNot Nothing AndAlso CurrentGroup.Tag.GetType Is GetType(String) Then
                XML &= "<Tag><![CDATA[" & CurrentGroup.Tag & "]]></Tag>"
            End If

            XML &= "<Items>"
            For Each CurrentItem As DevExpress.XtraEditors.TileItem In CurrentGroup.Items
                XML &= "<Item>"
                XML &= "<Name><![CDATA[" & CurrentItem.Name & "]]></Name>"
                XML &= "<IsLarge>" & CurrentItem.IsLarge.ToString & "</IsLarge>"
                If CurrentItem.Tag IsNot Nothing AndAlso CurrentItem.Tag.GetType Is GetType(String) Then
                    XML &= "<Tag><![CDATA[" & CurrentItem.Tag & "]]></Tag>"
                End If
                XML &= "</Item>"
            Next
            XML &= "</Items>"
            XML &= "</Group>"
        Next

        XML &= "</Groups></TileControl>"
        Return XML
    End Function

    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef Tile As DevExpress.XtraEditors.TileControl)
        Try
            ' Uses the same name as the save overload, WindowName_TileName.xml, with no version
            ' part.
            Dim File As String = LayoutXMLStore(WindowName & "_" & Tile.Name)
            If System.IO.File.Exists(File) Then
                DevExpress_RestoreLayoutFromString(System.IO.File.ReadAllText(File), Tile)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r eine LayoutView. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reorders the TileControl to match the XML. Each saved group is moved to position GroupIndex,
    ''' and each saved item found anywhere in the control is moved into that group at position
    ''' ItemIndex. Groups and items that are not in the XML keep their relative order behind the
    ''' restored ones. Missing Name or Items elements throw, and callers catch that.
    ''' </summary>
    Public Shared Sub DevExpress_RestoreLayoutFromString(XML As String, ByRef Tile As DevExpress.XtraEditors.TileControl)
        Dim GroupIndex As Long
        Dim GroupsElement As XElement
        Dim ControlElement As XElement
        Dim Root As XElement = XElement.Parse(XML)
        GroupIndex = 0
        ControlElement = Root.Element("Control")

        If ControlElement IsNot Nothing Then
            Dim ItemSizeElement As XElement = ControlElement.Element("ItemSize")
            If ItemSizeElement IsNot Nothing Then
                ' TryParse writes the parsed number back into Tile.ItemSize through its ByRef
                ' argument.
                Long.TryParse(ItemSizeElement.Value, Tile.ItemSize)
            End If
        End If

        GroupsElement = Root.Element("Groups")
        If GroupsElement IsNot Nothing Then
            ' Only direct children named "Group" are used, so other elements under Groups are
            ' ignored.
            For Each GroupElement As XElement In GroupsElement.Elements.Where(Function(x) x.Name.LocalName = "Group")
                Dim ItemIndex As Long = 0
                Dim GroupName As String = GroupElement.Element("Name").Value
                ' When no group has this name, nor an unnamed group for a GUID, a new group with
                ' that name is created, so saved groups reappear even if the control no longer
                ' defines them.
                Dim CurrentGroup As DevExpress.XtraEditors.TileGroup = CType(Tile.Groups, IEnumerable(Of DevExpress.XtraEditors.TileGroup)).Where(Function(x) x.Name = GroupName).FirstOrDefault
                If CurrentGroup Is Nothing AndAlso Guid.TryParse(GroupName, Nothing) Then
                    ' The search for an unnamed group starts at GroupIndex, because groups before
                    ' that position have already been restored. GUID names from the save step thus
                    ' go, in order, to the unnamed groups that are still left.
                    CurrentGroup = CType(Tile.Groups, IEnumerable(Of DevExpress.XtraEditors.TileGroup)).Skip(CInt(GroupIndex)).Where(Function(x) String.IsNullOrWhiteSpace(x.Name)).FirstOrDefault
                End If

                If CurrentGroup Is Nothing Then
                    CurrentGroup = New DevExpress.XtraEditors.TileGroup With {.Name = GroupName}
                    Tile.Groups.Add(CurrentGroup)
                End If

                ' Moving the group to GroupIndex reproduces the saved order. Example: the control
                ' has A, B and the XML lists B, A. On the first pass B is at index 1, so it is
                ' removed and inserted at 0.
                If Tile.Groups.IndexOf(CurrentGroup) <> GroupIndex Then
                    Tile.Groups.Remove(CurrentGroup)
                    Tile.Groups.Insert(CInt(GroupIndex), CurrentGroup)
                End If

                If GroupElement.Element("Text") IsNot Nothing Then
                    CurrentGroup.Text = GroupElement.Element("Text").Value
                End If
                If GroupElement.Element("Visible") IsNot Nothing Then
                    Boolean.TryParse(GroupElement.Element("Visible").Value, CurrentGroup.Visible)
                End If
                If GroupElement.Element("Tag") IsNot Nothing Then
                    CurrentGroup.Tag = GroupElement.Element("Tag").Value
                End If

                Dim ItemsElement As XElement = GroupElement.Element("Items")
                For Each ItemElement As XElement In ItemsElement.Elements.Where(Function(x) x.Name.LocalName = "Item")
                    Dim ItemName As String = ItemElement.Element("Name").Value
                    Dim FoundItem As DevExpress.XtraEditors.TileItem = Nothing
                    Dim FoundGroup As DevExpress.XtraEditors.TileGroup = Nothing

                    ' Every group is searched, so an item can move from one group to another. If
                    ' several items share a name, the last one found is used.
                    For Each SearchGroup As DevExpress.XtraEditors.TileGroup In Tile.Groups
                        For Each SearchItem As DevExpress.XtraEditors.TileItem In SearchGroup.Items
                            If SearchItem.Name = ItemName Then
                                FoundItem = SearchItem
                                FoundGroup = SearchGroup
                            End If
                        Next
                    Next

                    If FoundItem IsNot Nothing Then
                        ' The item is moved only when it sits in another group or at another
                        ' index. An item already in place is left alone.
                        If FoundGroup IsNot CurrentGroup OrElse ItemIndex <> CurrentGroup.Items.IndexOf(FoundItem) Then
                            FoundGroup.Items.Remove(FoundItem)
                            CurrentGroup.Items.Insert(CInt(ItemIndex), FoundItem)
                        End If
                        If ItemElement.Element("IsLarge") IsNot Nothing Then
                            ' CStr of an XElement returns its text, so this reads the same content
                            ' as .Value.
                            Boolean.TryParse(CStr(ItemElement.Element("IsLarge")), FoundItem.IsLarge)
                        End If
                        If ItemElement.Element("Tag") IsNot Nothing Then
                            FoundItem.Tag = ItemElement.Element("Tag").Value
                        End If
                        ' Only found items advance the position. Saved items that no longer exist
                        ' in the control are skipped and leave no gap.
                        ItemIndex += 1
                    End If
                Next

                ' Counts every processed group, including newly created ones, so the next group
                ' goes directly after it.
                GroupIndex += 1
            Next
        End If
    End Sub
#End Region
#End Region

#Region "Save Ribbon"
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef RibbonBarManager As DevExpress.XtraBars.Ribbon.RibbonBarManager)
        ' File name WindowName_RibbonBar_LayoutVersion.xml. As with DockManager, there is one
        ' ribbon layout per WindowName.
        Dim File As String = LayoutXMLStore(WindowName & "_RibbonBar_" & RibbonBarManager.LayoutVersion)
        RibbonBarManager.SaveLayoutToXml(File)
    End Sub
#End Region

#Region "Restore Ribbon"
    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef RibbonBarManager As DevExpress.XtraBars.Ribbon.RibbonBarManager)
        Try
            Dim File As String = LayoutXMLStore(WindowName & "_RibbonBar_" & RibbonBarManager.LayoutVersion)
            If System.IO.File.Exists(File) Then
                RibbonBarManager.RestoreLayoutFromXml(File)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r eine RibbonBar. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try
    End Sub
#End Region

#Region "Save Layout GridControl"
    ''' <summary>
    ''' Checks each view's exact type, so a type derived from LayoutView or GridView is not saved by
    ''' this method. Each view gets its own file named after the view, so the views of one control
    ''' need distinct Names.
    ''' </summary>
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef GridControl As DevExpress.XtraGrid.GridControl)
        For Each GridView As DevExpress.XtraGrid.Views.Base.BaseView In GridControl.Views
            If GridView.GetType = GetType(DevExpress.XtraGrid.Views.Layout.LayoutView) Then
                DevExpress_SaveLayout(WindowName, CType(GridView, DevExpress.XtraGrid.Views.Layout.LayoutView))
            ElseIf GridView.GetType = GetType(DevExpress.XtraGrid.Views.Grid.GridView) Then
                DevExpress_SaveLayout(WindowName, CType(GridView, DevExpress.XtraGrid.Views.Grid.GridView))
            End If
        Next
    End Sub
#End Region


    ''' <summary>
    ''' Each view has its own Try, so a failure in one view does not stop the views after it.
    ''' </summary>
    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef GridControl As DevExpress.XtraGrid.GridControl)
        For Each GridView As DevExpress.XtraGrid.Views.Base.BaseView In GridControl.Views
            Try
                If GridView.GetType = GetType(DevExpress.XtraGrid.Views.Layout.LayoutView) Then
                    DevExpress_RestoreLayout(WindowName, CType(GridView, DevExpress.XtraGrid.Views.Layout.LayoutView))
                ElseIf GridView.GetType = GetType(DevExpress.XtraGrid.Views.Grid.GridView) Then
                    DevExpress_RestoreLayout(WindowName, CType(GridView, DevExpress.XtraGrid.Views.Grid.GridView))
                End If
            Catch ex As Exception
                MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r eine Tabelle. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
            End Try
        Next

    End Sub

#Region "Save Layout LayoutControl"
    Public Shared Sub DevExpress_SaveLayout(WindowName As String, ByRef LayoutControl As DevExpress.XtraLayout.LayoutControl)
        ' Same WindowName_Name_LayoutVersion.xml pattern as the grid views.
        Dim File As String = LayoutXMLStore(WindowName & "_" & LayoutControl.Name & "_" & LayoutControl.LayoutVersion)
        LayoutControl.SaveLayoutToXml(File)
    End Sub
#End Region

#Region "Restore Layout LayoutControl"
    Public Shared Sub DevExpress_RestoreLayout(WindowName As String, ByRef LayoutControl As DevExpress.XtraLayout.LayoutControl)
        Try
            Dim File As String = LayoutXMLStore(WindowName & "_" & LayoutControl.Name & "_" & LayoutControl.LayoutVersion)
            If System.IO.File.Exists(File) Then
                LayoutControl.RestoreLayoutFromXml(File)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r ein LayoutControl. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
        End Try

    End Sub
#End Region



#End Region

#Region "Form"
    ''' <summary>
    ''' Hands each direct child in form.Controls, together with the form, to SaveLayout_Ctrl. There
    ''' is no Try, so the first exception stops the loop.
    ''' </summary>
    Public Shared Sub SaveLayout(ByVal form As Form)
        For Each Ctrl As Control In form.Controls
            SaveLayout_Ctrl(Ctrl, form)
        Next
    End Sub


    ''' <summary>
    ''' Works like SaveLayout, but each control is restored in its own Try. One failing control
    ''' shows a message and the rest are still processed.
    ''' </summary>
    Public Shared Sub RestoreLayout(ByVal form As Form)

        For Each Ctrl As Control In form.Controls
            Try
                RestoreLayout_Ctrl(Ctrl, form)
            Catch ex As Exception
                MsgBox("Fehler beim Laden des Layouts f" & Chr(252) & "r ein Objekt. Das Layout wurde deshalb auf Grundeinstellung zur" & Chr(252) & "ckgesetzt." & vbNewLine & vbNewLine & ex.ToString)
            End Try
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Turns a layout name into "&lt;LayoutStore&gt;\&lt;name&gt;.xml" and creates the store folder
    ''' first if it is missing, so save calls can write at once. The name is not cleaned, so it must
    ''' already be a valid file name.
    ''' </summary>
    Public Shared ReadOnly Property LayoutXMLStore(name As String) As String
        Get
            Dim Folder As String = LayoutStore

            'Ordner wenn nötig erstellen
            If Directory.Exists(Folder) = False Then
                Directory.CreateDirectory(Folder)
            End If
            ' Example: "Main_gridView1_2" with no StoreID gives
            ' "<AppData>\Teldato.net\<ProductName>\Layout\Main_gridView1_2.xml".
            Return Folder & "\" & name & ".xml"
        End Get
    End Property

#Region "Zip UserSettings"

    ''' <summary>
    ''' Packs every file under the roaming product folder, all stores included, into a zip at
    ''' Dateiname. Returns True on success and False on any error, for example when that folder does
    ''' not exist yet. An empty folder produces a zip with no entries.
    ''' </summary>
    Public Shared Function ExportUserData(Dateiname As String) As Boolean
        Dim archive As FileStream = Nothing
        Dim s As FileStream = Nothing
        Try
            'Lösche bestehende Datei bzw. Ordner
            If File.Exists(Dateiname) Then File.Delete(Dateiname)

            'Benenne das zip-Archiv
            Dim ZipFile As ICSharpCode.SharpZipLib.Zip.ZipOutputStream
            archive = File.Create(Dateiname)
            ZipFile = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(archive)

            ZipFile.SetComment("UserSettings" & My.Application.Info.ProductName)
            ' 9 is SharpZipLib's highest compression level.
            ZipFile.SetLevel(9)

            Dim datei As String
            Dim zipfilename As String
            Dim index As Int64 = 1
            Dim buffer() As Byte

            For Each datei In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Teldato.net\" & My.Application.Info.ProductName, "*", SearchOption.AllDirectories)
                ' The roaming prefix is replaced so that entries are relative. Example:
                ' "...\Roaming\Teldato.net\App\Layout\a.xml" becomes
                ' "UserAppDataRoaming\App\Layout\a.xml". CleanName then turns the backslashes
                ' into forward slashes.
                zipfilename = datei.Replace(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Teldato.net\", "UserAppDataRoaming\")
                s = File.OpenRead(datei)
                ' Each file is read into memory in one piece, so the buffer is as large as the
                ' file.
                ReDim buffer(s.Length - 1)
                s.Read(buffer, 0, s.Length)

                Dim e As New ICSharpCode.SharpZipLib.Zip.ZipEntry(ICSharpCode.SharpZipLib.Zip.ZipEntry.CleanName(zipfilename))
                ' Entries get the export time, not the file's own modification time.
                e.DateTime = Now
                e.Comment = "Benutzerdaten"
                e.Size = s.Length
                e.ZipFileIndex = index
                ZipFile.PutNextEntry(e)
                ZipFile.Write(buffer, 0, s.Length)
                s.Close()
                index = index + 1
            Next

            ' Finish writes the zip's central directory. Without it the archive cannot be read.
            ' Close then also closes the underlying file stream.
            ZipFile.Finish()
            ZipFile.Close()

            Return True
        Catch ex As Exception
            ' The file being read and the archive are closed, so that neither stays locked.
            If s IsNot Nothing Then s.Close()
            If archive IsNot Nothing Then archive.Close()
            Return False
        End Try
    End Function




#End Region

#Region "GetSetting"

    ''' <summary>
    ''' Tells which tier supplied the value that GetSetting returned. IsLockedByAdmin treats both
    ''' policy members as locked.
    ''' </summary>
    Public Enum SettingType
        ''' <summary>
        ''' Standardwert
        ''' </summary>
        DefaultValue
        ''' <summary>
        ''' End User Einstellungen
        ''' </summary>
        User
        ''' <summary>
        ''' Maschinen Einstellungen
        ''' </summary>
        Machine
        ''' <summary>
        ''' Benutzer Richtlinie
        ''' </summary>
        UserPolicy
        ''' <summary>
        ''' Maschinen Richtlinie
        ''' </summary>
        MachinePolicy
    End Enum

    ''' <summary>
    ''' Decides whether HKCU may override HKLM inside a tier. With Machine, an HKLM value in the
    ''' same tier wins. With User, an HKCU value replaces it.
    ''' </summary>
    Public Enum SettingPriority
        ''' <summary>
        ''' End User Einstellungen
        ''' </summary>
        User
        ''' <summary>
        ''' Maschinen Einstellungen
        ''' </summary>
        Machine
    End Enum


    ''' <summary>
    ''' Result of GetSetting. A new instance starts with SettingType DefaultValue, which is the
    ''' first enum member.
    ''' </summary>
    Public Structure SettingReturnParameter
        Dim Value As Object
        Dim SettingType As SettingType
    End Structure
    ''' <summary>
    ''' Fragt den Wert einer Einstellung ab. Wenn es die Einstellung nicht gibt, dann wird der Standardwert zurückgegeben.
    ''' </summary>
    ''' <param name="Setting">Name der Einstellung</param>
    ''' <param name="Categorie">Gruppe oder Unterkategorie oder Nothing</param>
    ''' <param name="DefaultValue">Standardwert der zurückgegeben wird, wenn keine Einstellung gefunden wurde</param>
    Public Shared Function GetSetting(Setting As String, Categorie As String, DefaultValue As Object, Priority As SettingPriority) As SettingReturnParameter
        ' Uses ApplicationName as the key name, so a custom name set there redirects the lookup.
        ' UserAppRegistryKey always uses ProductName.
        Return GetSetting(Setting, Categorie, DefaultValue, Priority, ApplicationName)
    End Function
    ''' <summary>
    ''' Fragt den Wert einer Einstellung ab. Wenn es die Einstellung nicht gibt, dann wird der Standardwert zurückgegeben.
    ''' </summary>
    ''' <param name="Setting">Name der Einstellung</param>
    ''' <param name="Categorie">Gruppe oder Unterkategorie oder Nothing</param>
    ''' <param name="DefaultValue">Standardwert der zurückgegeben wird, wenn keine Einstellung gefunden wurde</param>
    Public Shared Function GetSetting(Setting As String, Categorie As String, DefaultValue As Object, Priority As SettingPriority, ApplicationID As String) As SettingReturnParameter
        ' Reads the value in tiers. Policy comes first: HKLM, then HKCU, where HKCU is read when
        ' Priority is User or HKLM had nothing. If either policy key has the value, that result is
        ' returned at once. Otherwise the plain keys are read the same way. Example: HKLM policy 1
        ' and HKCU policy 0 give 1/MachinePolicy under Machine priority and 0/UserPolicy under
        ' User priority.
        Dim reg As RegistryKey
        Dim Value As Object = Nothing
        Dim ReturnParam As New SettingReturnParameter
        Dim SubKey As String = ""
        ' A category becomes a subkey under the application key, for example "Grid" gives
        ' "...\<app>\\Grid".
        If String.IsNullOrEmpty(Categorie) = False Then SubKey = String.Format("\\{0}", Categorie)
        Dim gefunden As Boolean = False

        'HKLM Policy
        Try
            ' The 64-bit registry view is opened so that a 32-bit process reads the same HKLM keys
            ' as a 64-bit one. Each tier has its own empty Catch, so a key that cannot be read
            ' counts as not found.
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, RegistryView.Registry64).OpenSubKey(String.Format("Software\\Policies\\Teldato.net\\{0}{1}", ApplicationID, SubKey), False)
            If Not reg Is Nothing Then
                Value = reg.GetValue(Setting, Nothing)
                If Not Value Is Nothing Then
                    ReturnParam.Value = Value
                    ReturnParam.SettingType = SettingType.MachinePolicy
                    gefunden = True
                End If
                reg.Close()
            End If
        Catch ex As Exception

        End Try


        'HKCU Policy
        Try
            ' Under User priority this read runs even after a machine policy was found, and a hit
            ' here overwrites it.
            If Priority = SettingPriority.User Or gefunden = False Then
                reg = Registry.CurrentUser.OpenSubKey(String.Format("Software\\Policies\\Teldato.net\\{0}{1}", ApplicationID, SubKey), False)
                If Not reg Is Nothing Then
                    Value = reg.GetValue(Setting, Nothing)
                    If Not Value Is Nothing Then
                        ReturnParam.Value = Value
                        ReturnParam.SettingType = SettingType.UserPolicy
                        gefunden = True
                    End If
                    reg.Close()
                End If
            End If
        Catch ex As Exception
        End Try

        'Gefunden?
        If gefunden Then Return ReturnParam

        'HKLM
        Try
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, RegistryView.Registry64).OpenSubKey(String.Format("Software\\Teldato.net\\{0}{1}", ApplicationID, SubKey), False)
            If Not reg Is Nothing Then
                Value = reg.GetValue(Setting, Nothing)
                If Not Value Is Nothing Then
                    ReturnParam.Value = Value
                    ReturnParam.SettingType = SettingType.Machine
                    gefunden = True
                End If
                reg.Close()
            End If
        Catch ex As Exception
        End Try

        'HKCU
        Try
            ' Same rule as the policy tier: with User priority an HKCU value replaces the HKLM
            ' one.
            If gefunden = False Or Priority = SettingPriority.User Then
                reg = Registry.CurrentUser.OpenSubKey(String.Format("Software\\Teldato.net\\{0}{1}", ApplicationID, SubKey), False)
                If Not reg Is Nothing Then
                    Value = reg.GetValue(Setting, Nothing)
                    If Not Value Is Nothing Then
                        ReturnParam.Value = Value
                        ReturnParam.SettingType = SettingType.User
                        gefunden = True
                    End If
                    reg.Close()
                End If
            End If
        Catch ex As Exception
        End Try

        ' Only when no tier had the value is the caller's default returned.
        If Not gefunden Then
            ReturnParam.Value = DefaultValue
            ReturnParam.SettingType = SettingType.DefaultValue
        End If
        Return ReturnParam
    End Function

    ''' <summary>
    ''' Fragt Unterkategorien des angegebenen Pfades ab.
    ''' </summary>
    ''' <param name="Categorie">Gruppe oder Unterkategorie oder Nothing</param>
    Public Shared Function GetCategories(Categorie As String, DefaultValue As Object, Priority As SettingPriority) As String()
        ' ApplicationName decides the key, as in GetSetting.
        Return GetCategories(Categorie, DefaultValue, Priority, ApplicationName)
    End Function
    ''' <summary>
    ''' Fragt Unterkategorien des angegebenen Pfades ab.
    ''' </summary>
    ''' <param name="Categorie">Gruppe oder Unterkategorie oder Nothing</param>
    Public Shared Function GetCategories(Categorie As String, DefaultValue As Object, Priority As SettingPriority, ApplicationID As String) As String()
        ' HKLM subkey names are taken first. Under Priority.User, or when HKLM had none, the
        ' HKCU key's names replace them whenever that key exists. The two lists are
        ' never merged, and Nothing is returned when both keys are absent.
        Dim reg As RegistryKey
        Dim Value As String() = Nothing
        Dim SubKey As String = ""
        If String.IsNullOrEmpty(Categorie) = False Then SubKey = String.Format("\\{0}", Categorie)

        'HKLM
        Try
            ' Plain (non-policy) keys only, read through the 64-bit HKLM view. An unreadable key
            ' is treated like a missing one.
            reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, RegistryView.Registry64).OpenSubKey(String.Format("Software\\Teldato.net\\{0}{1}", ApplicationID, SubKey), False)
            If Not reg Is Nothing Then
                Value = reg.GetSubKeyNames()
                reg.Close()
            End If
        Catch ex As Exception
        End Try

        'HKCU
        Try
            ' When the HKLM key exists but has no subkeys, Value is an empty array, not Nothing.
            ' In that case HKCU is read only under User priority.
            If Priority = SettingPriority.User Or Value Is Nothing Then
                reg = Registry.CurrentUser.OpenSubKey(String.Format("Software\\Teldato.net\\{0}{1}", ApplicationID, SubKey), False)
                If Not reg Is Nothing Then
                    Value = reg.GetSubKeyNames()
                    reg.Close()
                End If
            End If
        Catch ex As Exception
        End Try

        Return Value
    End Function

#End Region

#Region "SetSetting"
    ''' <summary>
    ''' Setzt oder erstellt eine Einstellung
    ''' </summary>
    ''' <param name="Setting">Name der Einstellung</param>
    ''' <param name="Categorie">Unterkategorien oder Nothing</param>
    ''' <param name="value">Wert oder Nothing (= löschen)</param>
    ''' <param name="ValueKind">Art des Wertes</param>
    Public Shared Sub SetUserSetting(Setting As String, Categorie As String, value As Object, ValueKind As Microsoft.Win32.RegistryValueKind)
        SetUserSetting(Setting, Categorie, value, ValueKind, ApplicationName)
    End Sub
    ''' <summary>
    ''' Setzt oder erstellt eine Einstellung
    ''' </summary>
    ''' <param name="Setting">Name der Einstellung</param>
    ''' <param name="Categorie">Unterkategorien oder Nothing</param>
    ''' <param name="value">Wert oder Nothing (= löschen)</param>
    ''' <param name="ValueKind">Art des Wertes</param>
    Public Shared Sub SetUserSetting(Setting As String, Categorie As String, value As Object, ValueKind As Microsoft.Win32.RegistryValueKind, ApplicationID As String)
        ' Creates any missing keys along the HKCU path. A Nothing value deletes the setting, and
        ' DeleteValue with False does not throw when the value is already absent. Errors from the
        ' registry are not caught.
        Dim reg As RegistryKey
        Dim SubKey As String

        If String.IsNullOrEmpty(Categorie) = False Then
            SubKey = String.Format("\{0}", Categorie)
        Else
            SubKey = ""
        End If

        reg = Registry.CurrentUser.CreateSubKey(String.Format("Software\\Teldato.net\\{0}{1}", ApplicationID, SubKey))

        If value Is Nothing Then
            reg.DeleteValue(Setting, False)
        Else
            ' SetValue throws if value cannot be stored as ValueKind.
            reg.SetValue(Setting, value, ValueKind)
        End If

        reg.Close()
    End Sub
    ''' <summary>
    ''' Setzt oder erstellt eine Einstellung
    ''' </summary>
    ''' <param name="Setting">Name der Einstellung</param>
    ''' <param name="Categorie">Unterkategorien oder Nothing</param>
    ''' <param name="value">Wert</param>
    ''' <param name="ValueKind">Art des Wertes</param>
    Public Shared Sub SetMachineSetting(Setting As String, Categorie As String, value As Object, ValueKind As Microsoft.Win32.RegistryValueKind)
        SetMachineSetting(Setting, Categorie, value, ValueKind, ApplicationName)
    End Sub
    ''' <summary>
    ''' Setzt oder erstellt eine Einstellung
    ''' </summary>
    ''' <param name="Setting">Name der Einstellung</param>
    ''' <param name="Categorie">Unterkategorien oder Nothing</param>
    ''' <param name="value">Wert</param>
    ''' <param name="ValueKind">Art des Wertes</param>
    Public Shared Sub SetMachineSetting(Setting As String, Categorie As String, value As Object, ValueKind As Microsoft.Win32.RegistryValueKind, ApplicationID As String)
        ' Writes to HKLM through the 64-bit view, which requires write rights there. Without them
        ' CreateSubKey throws to the caller. There is no delete path here: a Nothing value is
        ' passed straight to SetValue.
        Dim reg As RegistryKey
        Dim SubKey As String

        If String.IsNullOrEmpty(Categorie) = False Then
            SubKey = String.Format("\{0}", Categorie)
        Else
            SubKey = ""
        End If

        reg = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, RegistryView.Registry64).CreateSubKey(String.Format("Software\\Teldato.net\\{0}{1}", ApplicationID, SubKey))
        reg.SetValue(Setting, value, ValueKind)
        reg.Close()
    End Sub
#End Region

#Region "CommonSettings"

    Public Class CommonSettings

        ''' <summary>
        ''' Read with User priority and default String.Empty. A policy value takes precedence over
        ''' the user's own value.
        ''' </summary>
        Public Shared Property ErrorReportReturnMailAddress As String
            Get
                Return CStr(Settings.GetSetting("ErrorReportReturnMailAddress", Nothing, String.Empty, SettingPriority.User).Value)
            End Get
            Set(value As String)
                ' Setting Nothing deletes the user value, so the getter falls back to the other
                ' tiers or to String.Empty.
                Settings.SetUserSetting("ErrorReportReturnMailAddress", Nothing, value, Microsoft.Win32.RegistryValueKind.String)
            End Set
        End Property

        Public Class AutoSendErrorReport

            Public Shared Property Value As Boolean
                Get
                    ' Defaults to True when no tier has the value. A stored DWORD such as 0 or 1
                    ' converts through CBool.
                    Return CBool(Settings.GetSetting("AutoSendErrorReport", Nothing, True, SettingPriority.User).Value)
                End Get
                Set(newValue As Boolean)
                    ' Stored as a DWORD, with True written as 1 and False as 0. A policy value
                    ' still wins over this on read.
                    Settings.SetUserSetting("AutoSendErrorReport", Nothing, newValue, Microsoft.Win32.RegistryValueKind.DWord)
                End Set
            End Property

            Public Shared ReadOnly Property IsLockedByAdmin As Boolean
                Get
                    ' Only the source tier matters here, so the default 1 never affects the
                    ' result.
                    Dim Kind As SettingType = Settings.GetSetting("AutoSendErrorReport", Nothing, 1, SettingPriority.User).SettingType
                    ' Locked whenever either the machine or the user policy key supplies the
                    ' value.
                    If Kind = SettingType.MachinePolicy Or Kind = SettingType.UserPolicy Then
                        Return True
                    End If
                    Return False
                End Get
            End Property

        End Class

    End Class

#End Region

#Region "MultiLayouts"

    ''' <summary>
    ''' Handles a named set of layout XML blobs as one zip, stored in memory or as
    ''' "&lt;LayoutStore&gt;\&lt;Name&gt;.zip". LayoutsToByte and ByteToLayouts convert between the
    ''' dictionary and the zip bytes. SaveLayouts, LoadLayouts and DeleteLayouts handle the file.
    ''' ClearXMLLayouts removes these zips too.
    ''' </summary>
    Public Class MultiLayout

        ''' <summary>
        ''' Konvertiert ein Dictionary(key, Bytearray) zu einem ZIP-Datei Byte-Array.
        ''' </summary>
        Public Shared Function LayoutsToByte(Layouts As Dictionary(Of String, Byte())) As Byte()
            Dim ms As New IO.MemoryStream
            Dim z As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(ms)

            For Each layout As KeyValuePair(Of String, Byte()) In Layouts
                ' Each key becomes the entry "<key>.xml". An empty dictionary yields a zip with no
                ' entries.
                z.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry(layout.Key & ".xml"))
                z.Write(layout.Value, 0, layout.Value.Length)
                z.CloseEntry()
            Next
            z.Close()
            ' MemoryStream.ToArray still works after z.Close has closed ms, so the finished zip,
            ' including its central directory, is returned.
            Return ms.ToArray
        End Function

        ''' <summary>
        ''' Konvertiert einens ZIP-Datei Byte-Array zu einem Dictionary(key, Bytearray)
        ''' </summary>
        Public Shared Function ByteToLayouts(ByVal data() As Byte) As Dictionary(Of String, Byte())
            ' Nothing and empty input both give Nothing, so the result of LoadLayouts for a
            ' missing file can be passed straight in.
            If data Is Nothing Then Return Nothing
            If data.Length = 0 Then Return Nothing

            Dim d As New Dictionary(Of String, Byte())
            Dim ms As New IO.MemoryStream(data)

            Dim r As New ICSharpCode.SharpZipLib.Zip.ZipInputStream(ms)
            Dim e As ICSharpCode.SharpZipLib.Zip.ZipEntry = r.GetNextEntry

            While Not e Is Nothing
                If e.IsFile Then
                    ' The buffer is sized with r.Length for the current entry.
                    Dim buf(r.Length - 1) As Byte
                    r.Read(buf, 0, buf.Length)
                    ' String.Replace removes every ".xml" in the name, and Option Compare Text
                    ' does not make it case-insensitive. Example: "Main_grid_1.xml" becomes
                    ' "Main_grid_1". Two entries with the same resulting key make Dictionary.Add
                    ' throw.
                    d.Add(e.Name.Replace(".xml", ""), buf)
                End If
                e = r.GetNextEntry
            End While
            Return d
        End Function

        Public Shared Sub SaveLayouts(data() As Byte, Name As String)
            ' Like LayoutXMLStore, this creates the folder when needed. An existing zip with
            ' this name is overwritten.
            Directory.CreateDirectory(LayoutStore)
            Dim file As String = LayoutStore & "\" & Name & ".zip"
            ' IO.File.Create truncates an existing file before writing.
            Dim fs = IO.File.Create(file)
            fs.Write(data, 0, data.Length)
            fs.Close()
        End Sub

        ''' <summary>
        ''' Returns the whole zip as bytes, or Nothing when no zip with this name exists in the
        ''' current store.
        ''' </summary>
        Public Shared Function LoadLayouts(Name As String) As Byte()
            Dim file As String = LayoutStore & "\" & Name & ".zip"
            If IO.File.Exists(file) Then
                Dim fs = IO.File.OpenRead(file)
                Dim b(fs.Length - 1) As Byte
                fs.Read(b, 0, fs.Length)
                fs.Close()
                Return b
            End If
            Return Nothing
        End Function

        Public Shared Sub DeleteLayouts(Name As String)
            ' A missing file is ignored. Only the current store's folder is looked at.
            Dim file As String = LayoutStore & "\" & Name & ".zip"
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Sub

    End Class
#End Region

End Class
