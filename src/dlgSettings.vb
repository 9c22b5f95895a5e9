Imports System.IO

Public Class dlgSettings
    Public result As String
    Public isLocal As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not File.Exists(txtZunePath.Text & "\Zune.exe") Then
            MsgBox("Please select a valid path to your Zune Software", MsgBoxStyle.Critical, "Settings error")
            Exit Sub
        End If
        MsgBox("Some changes will only take effect after you restart the application!", MsgBoxStyle.Exclamation, "Changed settings")
        ZuneHelpers.RelocateZuneDLLs()
        ' Bindings write each edit into My.Settings as it is typed, so this persists them and
        ' Cancel must Reload to drop them.
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including Save, Cancel, Escape and the title bar, so the dialog cannot
    ''' be dismissed until the folder holds Zune.exe. Any close but Save drops the bound edits.
    ''' </summary>
    Private Sub OnClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not File.Exists(txtZunePath.Text & "\Zune.exe") Then
            MsgBox("Please select a valid path to your Zune Software", MsgBoxStyle.Critical, "Settings error")
            e.Cancel = True
        ElseIf Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            My.Settings.Reload()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Undo changes and close the form.
        My.Settings.Reload()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBrowseSoftwareDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseSoftwareDir.Click
        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The binding copies this into softwareDir at once.
            txtZunePath.Text = FolderBrowser.SelectedPath
        End If
    End Sub

End Class
