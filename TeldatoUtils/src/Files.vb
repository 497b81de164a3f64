' Shared file-system helpers: cleaning and de-duplicating file names, reading a whole file into
' memory, listing free drive letters, mirroring a directory tree, and resolving a folder's
' localized display name. The native declarations at the top serve only GetLocalizedName. It asks
' the shell where a path's name resource lives, expands environment variables in that module path,
' maps the module as data and loads the string by its ID. MirrorDirectory recurses into
' subdirectories, reports through an optional callback with one status object per call level, and
' on failure can show an error message box.
Option Compare Text

Imports System.IO
Imports System.Collections.Specialized
Imports System.Runtime.InteropServices
Imports System.Text

Public Class Files

#Region "Imports"
    ' GetLocalizedName
    <DllImport("shell32.dll", CharSet:=CharSet.Unicode)> _
    Friend Shared Function SHGetLocalizedName(pszPath As String, pszResModule As StringBuilder, ByRef cch As Integer, ByRef pidsRes As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns the number of characters copied into the buffer, or 0 when the string cannot be
    ''' loaded.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="LoadStringW", CharSet:=CharSet.Unicode)> _
    Friend Shared Function LoadString(hModule As IntPtr, resourceID As Integer, resourceValue As StringBuilder, len As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns IntPtr.Zero on failure; a handle it returns must be released with FreeLibrary.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="LoadLibraryExW", ExactSpelling:=True, CharSet:=CharSet.Unicode, PreserveSig:=True)> _
    Friend Shared Function LoadLibraryEx(lpFileName As String, hFile As IntPtr, dwFlags As UInteger) As IntPtr
    End Function
    Friend Const DONT_RESOLVE_DLL_REFERENCES As UInteger = 1 ' &H1 -- for shell32.dll, DONT_RESOLVE_DLL_REFERENCES prevents Windows from displaying an alert when loading the file, leading to a more efficient operation.
    Friend Const LOAD_LIBRARY_AS_DATAFILE As UInteger = 2 ' &H2 -- LoadString requires that we define LOAD_LIBRARY_AS_DATAFILE.

    <DllImport("kernel32.dll", ExactSpelling:=True)> _
    Friend Shared Function FreeLibrary(hModule As IntPtr) As Integer
    End Function


    ''' <summary>
    ''' evaluates environment variables in strings
    ''' </summary>
    ''' <param name="lpSrc">the string to evaluate</param>
    ''' <param name="lpDst">the string with replaced variables</param>
    ''' <param name="nSize">the max size of the lpDst buffer</param>
    ''' <returns>0 -> couldn't evaluate, >nSize -> couldn't evaluate within nSize</returns>
    <DllImport("kernel32.dll", EntryPoint:="ExpandEnvironmentStringsW", ExactSpelling:=True, CharSet:=CharSet.Unicode)> _
    Friend Shared Function ExpandEnvironmentStrings(lpSrc As String, lpDst As StringBuilder, nSize As Integer) As UInteger
    End Function
#End Region

#Region "Declarations"
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Status carries a German text naming the current action; MirrorDirectory only ever sets
    ''' Progress to 0 or 100.
    ''' </summary>
    Public Class MirrorDirectoryStatus
        Public Property Status As String
        Public Property Progress As Short
    End Class
#End Region

#Region "Methodes"
    ''' <summary>
    ''' Null or whitespace input is returned unchanged. Otherwise every forbidden character becomes
    ''' "_"; example: "a:b?.txt" becomes "a_b_.txt".
    ''' </summary>
    Public Shared Function GetValidFileName(FileName As String) As String
        If String.IsNullOrWhiteSpace(FileName) Then Return FileName
        Dim outname As String = FileName

        ' The characters Windows forbids are replaced as well as the platform's own.
        For Each c As Char In Path.GetInvalidFileNameChars.Union("""<>|:*?\/" & New String(Enumerable.Range(0, 32).Select(Function(i) ChrW(i)).ToArray))
            ' Union has already removed duplicate characters, so each one is replaced only once.
            If outname.Contains(c) Then outname = outname.Replace(c, "_")
        Next

        Return outname
    End Function
    ''' <summary>
    ''' Returns the name unchanged if no such file exists. Otherwise it counts up from 1: if
    ''' "report.txt" and "report (1).txt" exist, the result is "report (2).txt".
    ''' </summary>
    Public Shared Function GetNotUsedFileName(FileName As String) As String
        If File.Exists(FileName) Then
            ' Braces in the name are doubled so that String.Format keeps them as text.
            Dim formatName As String = FileName.Replace("{", "{{").Replace("}", "}}")
            ' The extension is cut off and added back after the counter. A name without an
            ' extension simply gets " (n)" at its end.
            Dim fileStringFormat As String = formatName.Substring(0, formatName.Length - Path.GetExtension(formatName).Length) & " ({0})" & Path.GetExtension(formatName)
            Dim OutString As String
            Dim counter As Long = 1
            OutString = String.Format(fileStringFormat, counter)
            While File.Exists(OutString)
                counter += 1
                OutString = String.Format(fileStringFormat, counter)
            End While
            Return OutString
        Else
            Return FileName
        End If
    End Function
    ''' <summary>
    ''' Matches the names GetNotUsedFileName creates. Example: "report.txt" searches for "report
    ''' (*).txt" in the same folder. That folder must exist or GetFiles throws.
    ''' </summary>
    Public Shared Function GetMultipleFileNames(FileName As String) As List(Of String)
        Dim l As New List(Of String)

        If File.Exists(FileName) Then l.Add(FileName)

        Dim SearchString As String = Path.GetFileNameWithoutExtension(FileName) & " (*)" & Path.GetExtension(FileName)
        For Each item As String In Directory.GetFiles(Path.GetDirectoryName(FileName), SearchString)
            l.Add(item)
        Next

        Return l
    End Function
    Public Shared Function GetBytesFromFile(FileName As String) As Byte()
        ' The file is opened for reading only, also while another process writes to it. Files
        ' over Integer.MaxValue bytes make CInt throw; the file is closed all the same.
        Using fs As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim br As New BinaryReader(fs)
            ' ReadBytes returns fewer bytes if the file ends sooner than its length said, for
            ' example when it shrinks during the read.
            Dim bytes As Byte() = br.ReadBytes(CInt(fs.Length))
            br.Close()
            fs.Close()
            Return bytes
        End Using
    End Function

    ''' <summary>
    ''' Same as the full overload, without a progress callback.
    ''' </summary>
    Public Shared Function MirrorDirectory(Source As String, Destination As String, DeleteExisting As Boolean, NoWarningOnError As Boolean) As Boolean
        Return MirrorDirectory(Source, Destination, DeleteExisting, NoWarningOnError, Nothing)
    End Function

    ''' <summary>
    ''' Returns True when the tree was mirrored, or when a missing source needed nothing more. Any
    ''' exception in this level is caught, reported and turned into False.
    ''' </summary>
    Public Shared Function MirrorDirectory(Source As String, Destination As String, DeleteExisting As Boolean, NoWarningOnError As Boolean, Status As Action(Of MirrorDirectoryStatus)) As Boolean
        Dim ms As New MirrorDirectoryStatus
        ms.Progress = 0
        Debugging.WriteLine("MirrorDirectory """ & Source & """, """ & Destination & """")

        Try
            ' A missing source counts as success. With DeleteExisting, the destination tree is
            ' removed so that it matches the absent source.
            If Not Directory.Exists(Source) Then
                If DeleteExisting AndAlso Directory.Exists(Destination) Then
                    ms.Status = "Lösche " & Path.GetFileName(Destination)
                    If Status IsNot Nothing Then Status(ms)
                    Debugging.WriteLine("    Deleting """ & Destination & """")
                    Directory.Delete(Destination, True)
                End If
                Return True
            End If
            If Not Directory.Exists(Destination) Then
                Debugging.WriteLine("    Create """ & Destination & """")
                Directory.CreateDirectory(Destination)
            End If


            'Copy changed and new files
            Dim attr As FileAttributes
            ' Only the files directly in Source are handled here; subdirectories are handled by
            ' the recursion further down.
            For Each item As String In Directory.GetFiles(Source)
                Dim strPath As String = Destination & "\" & Path.GetFileName(item)
                attr = File.GetAttributes(item)

                ' Hidden and system files are neither copied nor updated.
                If Not ((attr And FileAttributes.Hidden) = FileAttributes.Hidden) And Not ((attr And FileAttributes.System) = FileAttributes.System) Then
                    If File.Exists(strPath) Then
                        ' A file counts as unchanged only when both its last-write and creation
                        ' times match; size and content are not compared.
                        If File.GetLastWriteTime(strPath) = File.GetLastWriteTime(item) AndAlso
                            File.GetCreationTime(strPath) = File.GetCreationTime(item) Then
                            Continue For
                        End If
                    End If

                    ms.Status = "Kopiere " & Path.GetFileName(item)
                    If Status IsNot Nothing Then Status(ms)
                    Debugging.WriteLine("    Copying """ & item & """, """ & strPath & """")
                    ' Overwrites an existing destination file.
                    File.Copy(item, strPath, True)
                    ' Setting the timestamps may fail without failing the copy. In that case the
                    ' times differ and the next run copies the file again.
                    Try
                        File.SetCreationTime(strPath, File.GetCreationTime(item))
                    Catch ex As Exception
                    End Try
                    Try
                        File.SetLastWriteTime(strPath, File.GetLastWriteTime(item))
                    Catch ex As Exception
                    End Try
                End If
            Next


            ' Removes destination files whose name no longer exists in Source. A hidden source
            ' file still exists, so its destination copy is kept.
            If DeleteExisting Then
                'Delete removed files
                For Each item As String In Directory.GetFiles(Destination)
                    Dim strPath As String = Source & "\" & Path.GetFileName(item)
                    If Not File.Exists(strPath) Then
                        ms.Status = "Lösche " & Path.GetFileName(item)
                        If Status IsNot Nothing Then Status(ms)
                        Debugging.WriteLine("    Deleting """ & item & """")
                        File.Delete(item)
                    End If
                Next
            End If

            'Directories
            For Each item As String In Directory.GetDirectories(Source)
                Dim strPathDst As String = Destination & "\" & Path.GetFileName(item)
                ' Each level catches its own errors, so the failing level reports and shows its
                ' message, while the levels above it only pass False up and stop.
                If Not Files.MirrorDirectory(item, strPathDst, DeleteExisting, NoWarningOnError, Status) Then
                    Return False
                End If
            Next

            'Delete removed directorys
            If DeleteExisting Then
                ' Destination subdirectories missing from Source are deleted together with their
                ' contents.
                For Each item As String In Directory.GetDirectories(Destination)
                    Dim strPathSrc As String = Source & "\" & Path.GetFileName(item)
                    If Not Directory.Exists(strPathSrc) Then
                        ms.Status = "Lösche " & Path.GetFileName(item)
                        If Status IsNot Nothing Then Status(ms)
                        Directory.Delete(item, True)
                    End If
                Next
            End If

            ' Every recursive level sends this final report, so the callback receives Progress 100
            ' once per directory.
            ms.Status = "Kopieren beendet."
            ms.Progress = 100
            If Status IsNot Nothing Then Status(ms)

            Return True
        Catch ex As Exception
            ' The callback hears about the error before any message box is shown.
            ms.Status = "Fehler " & ex.Message
            If Status IsNot Nothing Then Status(ms)
            If Not NoWarningOnError Then
                ' Shows a modal error dialog unless NoWarningOnError is set; the method returns
                ' only after it is closed.
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Fehler beim Kopieren von Dateien von {0} nach {1}: {2}", Source, Destination, ex.Message), "Fehler beim Kopieren", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the lower-case letters a to z minus those of existing drives. Example: with drives
    ''' C: and D: present, 24 letters remain.
    ''' </summary>
    Public Shared Function GetAvailableDriveLetters() As System.Collections.Specialized.StringCollection
        Dim sc As New System.Collections.Specialized.StringCollection
        ' Convert.ToInt16 on a Char gives its code, so the loop runs from 97 to 122.
        Dim lowerletter As Integer = Convert.ToInt16("a"c)
        Dim higherletter As Integer = Convert.ToInt16("z"c)

        For ci = lowerletter To higherletter
            Dim c As Char = ChrW(ci)
            sc.Add(c.ToString)
        Next

        Dim di As DriveInfo() = DriveInfo.GetDrives

        For Each d As DriveInfo In di
            ' A drive name such as "C:\" becomes "c", which matches the lower-case entries added
            ' above.
            sc.Remove(d.Name.Substring(0, 1).ToLower)
        Next
        Return sc
    End Function
    <STAThread> _
    Public Shared Function GetLocalizedName(Path As String) As String
        Dim ResourceID As Integer
        Dim ResourcePath As String = ""

        Dim sb As New StringBuilder(500)
        Dim bufferLength As Integer = sb.Capacity
        ' A result of 0 means the path is localized. sb then holds the module path and ResourceID
        ' the ID of the string to load; bufferLength passes the buffer size.
        Dim result As Integer = SHGetLocalizedName(Path, sb, bufferLength, ResourceID) ' returns 0 if Path is localized
        If result = 0 Then
            Console.Write("Resource is in: """)
            Console.Write(sb.ToString())
            Console.Write("""; ID to load is: ")
            Console.WriteLine(ResourceID)
            ' Expands variables such as %SystemRoot% in the module path, writing the result back
            ' into sb.
            ExpandEnvironmentStrings(sb.ToString(), sb, sb.Capacity) ' resolve any env variables in the path
            ' The module is mapped only to read its resources, without running its code.
            Dim hInstance As IntPtr = LoadLibraryEx(sb.ToString(), IntPtr.Zero, DONT_RESOLVE_DLL_REFERENCES + LOAD_LIBRARY_AS_DATAFILE)
            If hInstance <> IntPtr.Zero Then
                ' A nonzero result is the length of the loaded name now in sb.
                If LoadString(hInstance, ResourceID, sb, sb.Capacity) <> 0 Then
                    Console.Write("which for ")
                    Console.Write(System.Globalization.CultureInfo.CurrentUICulture.Name)
                    Console.Write(" is: ")
                    Console.WriteLine(sb.ToString())
                    ResourcePath = sb.ToString
                End If
                ' The module is released once the string has been copied out.
                FreeLibrary(hInstance)
            End If
        Else
            Console.Write("The path ")
            Console.Write(Path)
            Console.Write(" is not localized.")
            Console.WriteLine(vbCr & vbLf)
        End If

        ' Empty when the path is not localized, the module cannot be loaded, or the string is
        ' missing.
        Return ResourcePath
    End Function
#End Region


End Class
