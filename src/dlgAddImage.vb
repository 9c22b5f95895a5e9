''' <summary>
''' Modal dialog that collects one image source, a local file path or a remote URL, and returns it
''' through public fields. OK checks the box for the checked option, fills result and isLocal, then
''' sets DialogResult and closes, so callers should read the fields only after an OK result.
''' </summary>
Public Class dlgAddImage
    ''' <summary>
    ''' Both keep their defaults until OK succeeds, and Cancel never changes them.
    ''' </summary>
    Public result As String, isLocal As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Rejects an empty box for the checked option, which alone picks which text is returned.
        If IIf(RadioButton2.Checked, txtLocal.Text, txtURL.Text) = "" Then
            MsgBox("Please enter at least something... <3", MsgBoxStyle.Exclamation, "Add Image")
            Exit Sub
        End If
        result = IIf(RadioButton2.Checked, txtLocal.Text, txtURL.Text)
        isLocal = RadioButton2.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Keeps exactly one group usable, matching the box that OK will read.
        grpLocal.Enabled = RadioButton2.Checked
        grpRemote.Enabled = Not RadioButton2.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If openFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then txtLocal.Text = openFile.FileName
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Non-text clipboard content leaves the URL box unchanged.
        If Clipboard.ContainsText Then txtURL.Text = Clipboard.GetText()
    End Sub
End Class
