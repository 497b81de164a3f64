Imports System.IO
Imports Teldato.Utils

Public Class FilesTests

    <Fact>
    Public Sub GetValidFileNameReplacesInvalidCharacters()
        ' Each invalid character becomes its own underscore.
        Assert.Equal("a_b_c.txt", Files.GetValidFileName("a/b:c.txt"))
        ' Backslash, both angle brackets, bar, star, question mark, quote and tab are replaced one
        ' by one, eight underscores in all.
        Assert.Equal("a_b_c_d_e_f_g_h_.txt", Files.GetValidFileName("a\b<c>d|e*f?g""h" & vbTab & ".txt"))
        ' A name made only of whitespace comes back unchanged.
        Assert.Equal(" ", Files.GetValidFileName(" "))
    End Sub

    <Fact>
    Public Sub NumberedFileNamesAreFoundAndAvoided()
        Dim report = Path.Combine(TestFolders.NewTempFolder(), "report.pdf")
        Assert.Equal(report, Files.GetNotUsedFileName(report))
        File.WriteAllText(report, "")
        Dim first = Files.GetNotUsedFileName(report)
        ' The number goes in parentheses between the base name and the extension.
        Assert.Equal(Path.Combine(Path.GetDirectoryName(report), "report (1).pdf"), first)
        File.WriteAllText(first, "")
        Assert.EndsWith("report (2).pdf", Files.GetNotUsedFileName(report))
        ' The list holds the original and its numbered copies in no fixed order, so it is sorted
        ' by length, and "report.pdf" is shorter than "report (1).pdf".
        Assert.Equal({report, first}, Files.GetMultipleFileNames(report).OrderBy(Function(f) f.Length))

        Dim notes = Path.Combine(Path.GetDirectoryName(report), "notes")
        File.WriteAllText(notes, "")
        ' Without an extension, the number is appended at the end.
        Assert.Equal(notes & " (1)", Files.GetNotUsedFileName(notes))
        File.WriteAllText(notes & " (1)", "")
        Assert.Equal(notes & " (2)", Files.GetNotUsedFileName(notes))

        ' Braces in the folder and in the file name must come through literally and not be read as
        ' format placeholders.
        Dim braces = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(report), "{x}")).FullName, "a{0}.txt")
        File.WriteAllText(braces, "")
        Assert.Equal(Path.Combine(Path.GetDirectoryName(braces), "a{0} (1).txt"), Files.GetNotUsedFileName(braces))
    End Sub

    <Fact>
    Public Sub GetBytesFromFileReadsTheWholeFile()
        Dim file = Path.Combine(TestFolders.NewTempFolder(), "data.bin")
        IO.File.WriteAllBytes(file, {1, 2, 3, 250})
        ' The value 250 checks that bytes above 127 come back unchanged.
        Assert.Equal(New Byte() {1, 2, 3, 250}, Files.GetBytesFromFile(file))
    End Sub

    <Fact>
    Public Sub MirrorDirectoryCopiesSkipsUnchangedAndDeletes()
        Dim root = TestFolders.NewTempFolder()
        Dim source = Path.Combine(root, "source")
        Dim target = Path.Combine(root, "target")
        Directory.CreateDirectory(Path.Combine(source, "sub"))
        File.WriteAllText(Path.Combine(source, "a.txt"), "a")
        File.WriteAllText(Path.Combine(source, "sub", "b.txt"), "b")
        ' Mono sets file times to the microsecond only: whole seconds let a copy take the same times.
        For Each file In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            IO.File.SetLastWriteTime(file, New Date(2020, 1, 2, 3, 4, 5))
        Next

        Dim messages As New List(Of String)
        ' The callback receives each status text with the progress percentage at that point.
        Assert.True(Files.MirrorDirectory(source, target, False, True, Sub(s) messages.Add(s.Status & "|" & s.Progress)))
        Assert.Equal("a", File.ReadAllText(Path.Combine(target, "a.txt")))
        Assert.Equal("b", File.ReadAllText(Path.Combine(target, "sub", "b.txt")))
        ' A copy is announced by the file name together with the progress reached when it starts.
        Assert.Contains("Kopiere a.txt|0", messages)
        Assert.Equal("Kopieren beendet.|100", messages.Last)

        messages.Clear()
        ' Unchanged files are skipped on this second run, so no copy is announced.
        Assert.True(Files.MirrorDirectory(source, target, False, True, Sub(s) messages.Add(s.Status)))
        Assert.DoesNotContain(messages, Function(m) m.StartsWith("Kopiere "))

        File.Delete(Path.Combine(source, "a.txt"))
        Directory.Delete(Path.Combine(source, "sub"), True)
        ' With the third argument False, entries gone from the source stay in the target.
        Assert.True(Files.MirrorDirectory(source, target, False, True))
        Assert.True(File.Exists(Path.Combine(target, "a.txt")))
        ' With True, both the file and the sub folder that is no longer in the source are removed,
        ' leaving target empty.
        Assert.True(Files.MirrorDirectory(source, target, True, True))
        Assert.Empty(Directory.GetFileSystemEntries(target))
    End Sub

    <Fact>
    Public Sub MirrorDirectoryReportsAnError()
        Dim root = TestFolders.NewTempFolder()
        Dim source = Path.Combine(root, "source")
        Directory.CreateDirectory(source)
        File.WriteAllText(Path.Combine(source, "a.txt"), "a")
        Dim blocked = Path.Combine(root, "blocked")
        ' A file at the target path makes creating the target folder fail.
        File.WriteAllText(blocked, "a file where the folder should be")

        Dim last As String = Nothing
        ' The failure is returned as False, and the last status reported begins with "Fehler ".
        Assert.False(Files.MirrorDirectory(source, blocked, False, True, Sub(s) last = s.Status))
        Assert.StartsWith("Fehler ", last)
    End Sub

    <Fact>
    Public Sub GetAvailableDriveLettersLeavesOutUsedLetters()
        Dim used = IO.DriveInfo.GetDrives.Select(Function(d) d.Name.Substring(0, 1).ToLower)
        ' The expected letters are lowercase a to z in order, minus the first letter of each
        ' existing drive root.
        Dim expected = Enumerable.Range(AscW("a"c), 26).Select(Function(c) ChrW(c).ToString).Except(used)
        ' Cast turns the returned items into strings so they can be compared with the expected
        ' sequence.
        Assert.Equal(expected, Files.GetAvailableDriveLetters.Cast(Of String))
    End Sub

End Class
