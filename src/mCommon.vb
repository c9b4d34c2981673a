Module mCommon
    ' The folder that holds zipBox.exe, without a trailing separator.
    Public gApplicationFolder As String

    Private ReadOnly passwordRandom As New Random()

    Public Sub sysInit()
        gApplicationFolder = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
    End Sub

    Public Function getFileNameInFolder(ByVal path As String) As String
        Return IO.Path.GetFileName(path)
    End Function

    ' The length follows the strength item stored by cbxPassword: 0 = 12, 1 = 8, 2 = 4 characters.
    ' Every password holds at least one character of each of the four kinds.
    Public Function makePassword() As String
        Dim kinds() As String = {"ABCDEFGHIJKLMNOPQRSTUVWXYZ", "abcdefghijklmnopqrstuvwxyz", "!#$%&*+-=?@_", "0123456789"}
        Dim length As Integer = {12, 8, 4}(CInt(mXml.getXmlText("passwordItemIndex")))
        Dim password As String
        Do
            password = ""
            For i As Integer = 1 To length
                Dim kind As String = kinds(passwordRandom.Next(kinds.Length))
                password += kind(passwordRandom.Next(kind.Length))
            Next
        Loop Until kinds.All(Function(kind) password.IndexOfAny(kind.ToCharArray()) >= 0)
        Return password
    End Function

    Public Sub writeOperationLog(ByVal text As String)
        IO.File.AppendAllText(IO.Path.Combine(gApplicationFolder, "zipBox.log"), Format(Now, "yyyy/MM/dd HH:mm:ss") + vbTab + text + Environment.NewLine)
    End Sub
End Module
