Imports Ionic.Zip

' Drives fMain as the program shows it; the Desktop is a new temporary folder for each test.
Public Class fMainTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own empty Desktop folder.
    ''' </summary>
    Private ReadOnly desktop As String = newFolder()

    Public Sub New()
        ' On Linux, .NET reads the Desktop folder from XDG_DESKTOP_DIR, so archives land in the
        ' temporary folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        ' Sets gApplicationFolder, from which setting.xml and zipBox.log are found by mXml and
        ' lastLogLine.
        mCommon.sysInit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' setting.xml is shared by every test, and some tests leave strength 2 or loop through all
        ' three, so strength 0 is restored after each one.
        mXml.setXmlText("passwordItemIndex", "0")
    End Sub

    Private Shared Function newFolder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Function

    Private Shared Function newFile(ByVal name As String, ByVal content As String) As String
        ' Each file gets its own new folder, so the same name can be reused across tests.
        Dim file As String = IO.Path.Combine(newFolder(), name)
        IO.File.WriteAllText(file, content)
        Return file
    End Function

    Private Shared Function showForm() As fMain
        Dim form As New fMain
        form.Show()
        Return form
    End Function

    ' Calls the protected method through which Windows Forms raises the event that fMain handles.
    Private Shared Sub raise(ByVal target As Control, ByVal method As String, ByVal argument As Object)
        ' Reflection is needed because these methods are protected; the lookup is on Control, but
        ' Invoke dispatches to any override in the target.
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {argument})
    End Sub

    Private Shared Sub drop(ByVal form As fMain, ByVal path As String)
        ' Builds a FileDrop holding one path, with zero key state and coordinates.
        raise(form, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Private Shared Function readEntry(ByVal zipPath As String, ByVal password As String, ByVal entry As String) As String
        ' Entry names use forward slashes, and ExtractWithPassword throws BadPasswordException
        ' when the password does not match.
        Using zip As ZipFile = ZipFile.Read(zipPath), content As New IO.MemoryStream
            zip(entry).ExtractWithPassword(content, password)
            Return Text.Encoding.UTF8.GetString(content.ToArray())
        End Using
    End Function

    Private Shared Function lastLogLine() As String
        ' writeOperationLog appends one line per entry, so the last line is the newest entry.
        Return IO.File.ReadAllLines(IO.Path.Combine(mCommon.gApplicationFolder, "zipBox.log")).Last()
    End Function

    <Fact>
    Public Sub DroppedFileIsZippedOnTheDesktopWithTheShownPasswordAndLogged()
        Dim file As String = newFile("報告.txt", "見積")
        Dim form As fMain = showForm()
        ' The keyword is expected to be the date as eight digits followed by an underscore.
        Dim keyword As String = Format(Now, "yyyyMMdd_")
        Assert.Equal(keyword, form.tbZipfileOption.Text)
        drop(form, file)
        Dim password As String = form.tbPassword.Text
        Assert.Equal(password, Clipboard.GetText())
        ' The archive is named keyword + file name + ".zip", and the file sits at the archive root
        ' because makeZip adds files with an empty folder.
        Assert.Equal("見積", readEntry(IO.Path.Combine(desktop, keyword + "報告.txt.zip"), password, "報告.txt"))
        ' Filename and password are tab-separated, and the logged name omits ".zip".
        Assert.EndsWith(vbTab + "Filename:" + keyword + "報告.txt" + vbTab + "password:" + password, lastLogLine())
        form.Close()
    End Sub

    <Fact>
    Public Sub DroppedFolderIsZippedUnderItsOwnNameWithAllUnderIt()
        Dim folder As String = IO.Path.Combine(newFolder(), "写真")
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "旅行"))
        IO.File.WriteAllText(IO.Path.Combine(folder, "旅行", "a.txt"), "a")
        Dim form As fMain = showForm()
        drop(form, folder)
        ' A folder keeps its own name as the first level of each entry, so a.txt is found two
        ' folders down.
        Assert.Equal("a", readEntry(IO.Path.Combine(desktop, form.tbZipfileOption.Text + "写真.zip"), form.tbPassword.Text, "写真/旅行/a.txt"))
        form.Close()
    End Sub

    <Fact>
    Public Sub ChosenStrengthIsRestoredByTheNextStartAndSetsThePasswordLength()
        Dim file As String = newFile("a.txt", "a")
        Dim first As fMain = showForm()
        ' Closing the first form must store the index, because the second form can only learn it
        ' from setting.xml.
        first.cbxPassword.SelectedIndex = 2
        first.Close()
        Dim form As fMain = showForm()
        Assert.Equal(2, form.cbxPassword.SelectedIndex)
        drop(form, file)
        ' Index 2 maps to 4 characters in makePassword.
        Assert.Equal(4, form.tbPassword.Text.Length)
        form.Close()
    End Sub

    <Fact>
    Public Sub KeywordAtTheDropStartsTheArchiveAndLoggedName()
        Dim file As String = newFile("a.txt", "a")
        Dim form As fMain = showForm()
        form.tbZipfileOption.Text = "案件_"
        drop(form, file)
        Assert.True(IO.File.Exists(IO.Path.Combine(desktop, "案件_a.txt.zip")))
        Assert.Contains("Filename:案件_a.txt" + vbTab, lastLogLine())
        form.Close()
    End Sub

    <Fact>
    Public Sub EachStrengthHasItsLengthAndAllFourKinds()
        Assert.NotEqual(mCommon.makePassword(), mCommon.makePassword())
        Dim lengths() As Integer = {12, 8, 4}
        For index As Integer = 0 To 2
            ' makePassword reads the strength from setting.xml on each call, so writing it here
            ' takes effect at once.
            mXml.setXmlText("passwordItemIndex", CStr(index))
            For i As Integer = 1 To 20
                Dim password As String = mCommon.makePassword()
                Assert.Equal(lengths(index), password.Length)
                Assert.Matches("[A-Z]", password)
                Assert.Matches("[a-z]", password)
                Assert.Matches("[0-9]", password)
                ' Every symbol makePassword uses falls outside letters and digits, so this pattern
                ' checks the symbol kind.
                Assert.Matches("[^A-Za-z0-9]", password)
            Next
        Next
    End Sub

    <Fact>
    Public Sub ArchiveRefusesAWrongPassword()
        Dim file As String = newFile("a.txt", "a")
        Dim zipPath As String = IO.Path.Combine(desktop, "a.zip")
        ' With no compression the entry is still encrypted, so only the password guards it.
        mZip.makeZip({zipPath, file}, "Ab1!", Ionic.Zlib.CompressionLevel.None)
        Assert.Throws(Of BadPasswordException)(Function() readEntry(zipPath, "Ab1?", "a.txt"))
        ' A password differing by one character and no password at all must both be refused.
        Assert.Throws(Of BadPasswordException)(Function() readEntry(zipPath, Nothing, "a.txt"))
    End Sub

    <Fact>
    Public Sub EscapeClosesTheWindow()
        Dim form As fMain = showForm()
        ' &H100 is WM_KEYDOWN, sent straight to the password box so the key arrives where a user
        ' would type it.
        raise(form.tbPassword, "WndProc", Message.Create(form.tbPassword.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ClickOnThePasswordCopiesItAgain()
        Dim form As fMain = showForm()
        form.tbPassword.Text = "Ab1!"
        ' Overwriting the clipboard first means the equality below proves the click copied again.
        Clipboard.SetText("other")
        raise(form.tbPassword, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal("Ab1!", Clipboard.GetText())
        form.Close()
    End Sub

    <Fact>
    Public Sub HistoryButtonOpensTheLogInNotepad()
        Dim bin As String = newFolder()
        Dim notepad As String = IO.Path.Combine(bin, "notepad")
        ' The fake notepad copies its first argument to notepad.log, beside itself, because $0 is
        ' the script path.
        IO.File.WriteAllText(notepad, "#!/bin/sh" + vbLf + "cp ""$1"" ""$0.log""" + vbLf)
        Process.Start("chmod", "+x " + notepad).WaitForExit()
        ' Prepending the folder makes this script the first notepad found on PATH.
        Environment.SetEnvironmentVariable("PATH", bin + IO.Path.PathSeparator + Environment.GetEnvironmentVariable("PATH"))
        Dim form As fMain = showForm()
        mCommon.writeOperationLog("history")
        form.Button1.PerformClick()
        ' The process runs on its own, so this polls for up to 50 × 100 ms = 5 seconds.
        For i As Integer = 1 To 50
            If IO.File.Exists(notepad + ".log") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.EndsWith(vbTab + "history", IO.File.ReadAllLines(notepad + ".log").Last())
        form.Close()
    End Sub
End Class
