''' <summary>
''' Each call reloads setting.xml from the application folder, so sysInit must have run first, and
''' every write is seen by the next read.
''' </summary>
Module mXml
    ' The settings are the child elements of setting.xml beside zipBox.exe.
    Private Function settingFile() As String
        Return IO.Path.Combine(mCommon.gApplicationFolder, "setting.xml")
    End Function

    Public Function getXmlText(ByVal name As String) As String
        Dim doc As New Xml.XmlDocument
        doc.Load(settingFile())
        ' A missing element yields Nothing here, so InnerText then throws.
        Return doc.DocumentElement(name).InnerText
    End Function

    Public Sub setXmlText(ByVal name As String, ByVal value As String)
        Dim doc As New Xml.XmlDocument
        doc.Load(settingFile())
        doc.DocumentElement(name).InnerText = value
        doc.Save(settingFile())
    End Sub
End Module
