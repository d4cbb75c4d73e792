Imports System.Collections.Concurrent
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Xunit

' The tests start the built program as a user does (all but the settings window, which runs here),
' from a new folder of their own that holds config.txt and, under XDG_DATA_HOME, the saved settings.
Public Class ProgramTests
    ReadOnly exe As String = Path.Combine(AppContext.BaseDirectory, "LockScreenMusic.exe")
    ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ReadOnly config As String = Path.Combine(folder, "config.txt")
    ReadOnly output As New BlockingCollection(Of String)

    Function Start(arg As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & arg) With {
            .WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(folder, "xdg")
        Dim p = Process.Start(info)
        AddHandler p.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then output.Add(e.Data)
        p.BeginOutputReadLine()
        Return p
    End Function

    Function Run(arg As String) As String
        Using p = Start(arg)
            Assert.True(p.WaitForExit(60000))
        End Using
        Return File.ReadAllText(config)
    End Function

    ' True once the program has printed this line, False after 30 seconds without it.
    Function Printed(expected As String) As Boolean
        Dim line As String = Nothing
        While output.TryTake(line, 30000)
            If line = expected Then Return True
        End While
        Return False
    End Function

    <Fact>
    Sub CommandsRaiseTheirFlags()
        Run("/login")
        Assert.Equal("True#/#True#/#False#/#False#/#False#/#", Run("/logout"))
    End Sub

    <Fact>
    Sub AmbKillClearsEveryFlag()
        File.WriteAllText(config, "True#/#True#/#True#/#True#/#True#/#")
        Assert.Equal("False#/#False#/#False#/#False#/#False", Run("/amb-kill"))
    End Sub

    <Fact>
    Sub UnknownArgumentKeepsTheFlags()
        File.WriteAllText(config, "False#/#True#/#False#/#True#/#False")
        Assert.Equal("False#/#True#/#False#/#True#/#False#/#", Run("/other"))
    End Sub

    <Fact>
    Sub ServicePlaysTheSoundsOfRaisedFlags()
        ' Mono reads the settings from a folder named for the SHA-1 of the exe's URL.
        Dim hash = BitConverter.ToString(SHA1.Create().ComputeHash(Encoding.UTF8.GetBytes("file://" & exe))).Replace("-", "").ToLower()
        Dim settings = Directory.CreateDirectory(Path.Combine(folder, "xdg", "LockScreenMusic", "LockScreenMusic.exe_Url_" & hash))
        File.WriteAllText(Path.Combine(settings.FullName, "user.config"),
            "<configuration><configSections><sectionGroup name=""userSettings"" type=""System.Configuration.UserSettingsGroup, System"">" &
            "<section name=""LockScreen_Music.My.MySettings"" type=""System.Configuration.ClientSettingsSection, System"" /></sectionGroup></configSections>" &
            "<userSettings><LockScreen_Music.My.MySettings>" &
            "<setting name=""player"" serializeAs=""String""><value>winplayer</value></setting>" &
            "<setting name=""audio_login"" serializeAs=""String""><value>login.wav</value></setting>" &
            "<setting name=""audio_ambientWindows"" serializeAs=""String""><value>desktop.wav</value></setting>" &
            "<setting name=""audio_ambientLockScreen"" serializeAs=""String""><value>lock.wav</value></setting>" &
            "<setting name=""audio_ambientIdle"" serializeAs=""String""><value>idle.wav</value></setting>" &
            "</LockScreen_Music.My.MySettings></userSettings></configuration>")
        Using service = Start("/service")
            Try
                Assert.True(Printed("winplayer: play desktop.wav"))
                Assert.True(Printed("winplayer: play lock.wav (loop)"))
                ' Two flags at once: the second waits for the next tick while nothing plays.
                File.WriteAllText(config, "True#/#False#/#False#/#False#/#True#/#")
                Assert.True(Printed("winplayer: play login.wav"))
                Assert.True(Printed("winplayer: play idle.wav (loop)"))
                ' No logout sound is set, so its flag stays raised.
                Run("/logout")
                Threading.Thread.Sleep(1000)
                Assert.Equal("False#/#True#/#False#/#False#/#False#/#", File.ReadAllText(config))
                Run("/login")
                Assert.True(Printed("winplayer: play login.wav"))
                Run("/amb-kill")
                Assert.True(Printed("winplayer: stop"))
            Finally
                service.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Sub SettingsWindowSavesTheChoices()
        Dim sound = Path.Combine(folder, "login.wav")
        Using menu As New LockScreen_Music.MainMenu
            menu.Show()
            menu.TextBox1.Text = sound
            menu.ComboBox1.Text = "winplayer"
            menu.Button1.PerformClick()
        End Using
        ' Reload drops what is only in memory and reads user.config again.
        LockScreen_Music.My.MySettings.Default.Reload()
        Using menu As New LockScreen_Music.MainMenu
            menu.Show()
            Assert.Equal(sound, menu.TextBox1.Text)
            Assert.Equal("winplayer", menu.ComboBox1.Text)
        End Using
        Windows.Forms.Application.DoEvents()
    End Sub

    <Fact>
    Sub StopEndsEveryInstance()
        Using service = Start("/service"), window = Start("")
            ' Presses Stop: under Mono each control is an X window named by its text.
            Process.Start("xdotool", "search --sync --onlyvisible --name ""^Stop$"" mousemove --window %1 10 10 click 1").WaitForExit()
            Assert.True(service.WaitForExit(30000))
            Assert.True(window.WaitForExit(30000))
        End Using
    End Sub
End Class
