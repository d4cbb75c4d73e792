''' <summary>
''' Settings window for five sound paths and a player name: loading fills the boxes from the saved
''' user settings, Button1 copies them back and saves, and Button2 hands off to
''' prelauncher.killProgram.
''' </summary>
Public Class MainMenu

    Private Sub MainMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.audio_login
        TextBox2.Text = My.Settings.audio_logout
        TextBox3.Text = My.Settings.audio_ambientWindows
        TextBox4.Text = My.Settings.audio_ambientLockScreen
        TextBox5.Text = My.Settings.audio_ambientIdle
        ComboBox1.Text = My.Settings.player
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Settings.audio_login = TextBox1.Text
        My.Settings.audio_logout = TextBox2.Text
        My.Settings.audio_ambientWindows = TextBox3.Text
        My.Settings.audio_ambientLockScreen = TextBox4.Text
        My.Settings.audio_ambientIdle = TextBox5.Text
        My.Settings.player = ComboBox1.Text
        ' Without Save the new values stay only in memory, and a Reload or the next start reads
        ' the old user.config again.
        My.Settings.Save()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        prelauncher.killProgram()
    End Sub
End Class
