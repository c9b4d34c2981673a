Module mZip
    ' paths(0) is the archive to write; paths(1) on are the files and folders it holds, a folder
    ' under its own name. Every entry is encrypted with the password (traditional ZIP encryption).
    Public Sub makeZip(ByVal paths() As String, ByVal password As String, ByVal level As Ionic.Zlib.CompressionLevel)
        Using zip As New Ionic.Zip.ZipFile(Text.Encoding.UTF8)
            zip.Password = password
            zip.CompressionLevel = level
            For i As Integer = 1 To paths.Length - 1
                If IO.Directory.Exists(paths(i)) Then
                    zip.AddDirectory(paths(i), mCommon.getFileNameInFolder(paths(i)))
                Else
                    zip.AddFile(paths(i), "")
                End If
            Next
            zip.Save(paths(0))
        End Using
    End Sub
End Module
