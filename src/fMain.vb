' Zips a single dropped file or folder to the desktop with a generated password, and shows that
' password. A drop on the form or on Panel1 runs the same handler. It builds the output path from
' the prefix text box and the dropped item's name, gets a password from mCommon and passes both to
' mZip.makeZip without compression. It then logs the name and password and puts the password on
' the clipboard. The password combo's selected index is saved through mXml and restored on load,
' and each handler reports any exception with its method name.
Imports System.IO
Public Class fMain
    Private Sub fMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Try
            Dim sa() As String
            Dim drag_filefolder As String, password As String

            Dim targetArray() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            ' Only a single dropped item is handled; a multi-item drop shows a warning and stops
            ' before anything is zipped.
            If targetArray.Length <> 1 Then
                MsgBox("複数ﾌｧｲﾙ・ﾌｫﾙﾀﾞのﾄﾞﾛｯﾌﾟには対応していません　　　　　", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            drag_filefolder = targetArray(0)
            ' The form stays disabled while zipping so a second drop cannot start, and both the
            ' success path and the Catch re-enable it.
            Me.Enabled = False
            ReDim sa(1)
            ' sa(0) is the output zip and sa(1) the source. With prefix "x_" and a dropped folder
            ' whose name getFileNameInFolder gives as "report", the output is
            ' Desktop\x_report.zip.
            sa(0) = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\" + tbZipfileOption.Text + mCommon.getFileNameInFolder(drag_filefolder) + ".zip"
            sa(1) = drag_filefolder

            password = mCommon.makePassword()
            ' CompressionLevel.None stores the entries without compressing them.
            mZip.makeZip(sa, password, Ionic.Zlib.CompressionLevel.None)
            ' Name and password are tab-separated in the log that Button1_Click opens.
            mCommon.writeOperationLog("Filename:" + tbZipfileOption.Text + mCommon.getFileNameInFolder(sa(1)) + vbTab + "password:" + password)
            tbPassword.Text = password
            Clipboard.SetDataObject(tbPassword.Text)
            Me.Enabled = True
        Catch ex As Exception
            ' StackFrame(0) names the current handler, so the message shows where the error
            ' happened.
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
            Me.Enabled = True
        End Try
    End Sub

    Private Sub fMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Without a file drop the effect is left unset, so the drop is refused.
                e.Effect = DragDropEffects.Copy
            End If
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub fMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub fMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call mCommon.sysInit()
            ' CInt raises an error on a non-numeric stored value, which the Catch reports. Setting
            ' SelectedIndex also fires cbxPassword_SelectedIndexChanged, which writes the same
            ' value back.
            Me.cbxPassword.SelectedIndex = CInt(mXml.getXmlText("passwordItemIndex"))
            ' Defaults the prefix to today's date followed by an underscore.
            Me.tbZipfileOption.Text = Format(Now, "yyyyMMdd_")
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cbxPassword_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPassword.SelectedIndexChanged
        Try
            mXml.setXmlText("passwordItemIndex", CStr(cbxPassword.SelectedIndex))
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Panel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop
        Try
            ' Forwards to the form's handler so a drop on the panel behaves the same.
            Call fMain_DragDrop(sender, e)
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Panel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragEnter
        Try
            Call fMain_DragEnter(sender, e)
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Notepad opens the log only if it already exists.
            If File.Exists(mCommon.gApplicationFolder + "\zipBox.log") = True Then
                System.Diagnostics.Process.Start("notepad", IO.Path.Combine(mCommon.gApplicationFolder, "zipBox.log"))
            End If
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub tbPassword_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbPassword.MouseClick
        Try
            ' Clicking the box copies the shown password to the clipboard again.
            Clipboard.SetDataObject(tbPassword.Text)
        Catch ex As Exception
            MsgBox(New StackFrame(0).GetMethod.Name + " " + Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
