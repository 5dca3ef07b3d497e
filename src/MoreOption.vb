''' <summary>
''' Dialog for previewing sounds: on load it selects the first entry of ComboSound, the play button
''' plays the selected sound, and OK closes it.
''' </summary>
Public Class MoreOption

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

    Private Sub Btnply_Click(sender As Object, e As EventArgs) Handles Btnply.Click
        If ComboSound.Items.Count = 0 Then Exit Sub
        ' Background mode returns at once, so the dialog stays responsive while the sound plays.
        My.Computer.Audio.Play(FileExtract.Extractaudio(CStr(ComboSound.SelectedItem), Frmain.Themepath), AudioPlayMode.Background)
    End Sub

    Private Sub MoreOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ComboSound.Items.Count > 0 Then ComboSound.SelectedIndex = 0
    End Sub
End Class
