''' <summary>
''' Coordinates sound playback through a shared text file of five True/False fields separated by
''' "#/#". A launch with an event argument sets one field, writes the file with a trailing separator
''' and exits. A launch with /service stays alive and polls the file through the operador timer,
''' playing the matching clip with either the native player or the winplayer control. Timer2 starts
''' the looping lock-screen ambient after a winplayer clip ends, and clears the flags once the
''' service has read them. A trailing separator yields six fields when split, which lets the service
''' tell a normal write from the five-field /amb-kill write.
''' </summary>
Public Class prelauncher

    ''' <summary>
    ''' Set after a winplayer logout or Windows-ambient clip starts, so that Timer2 starts the
    ''' lock-screen loop once that clip stops playing.
    ''' </summary>
    Dim lockscreen_pending As Boolean = False
    Dim nombre_raw() As String = Split(Application.ExecutablePath, "\")
    Dim nombre = nombre_raw(nombre_raw.Count - 1)
    ''' <summary>
    ''' For C:\app\x.exe, nombre is x.exe. Splitting the path on that name gives "C:\app\" and an
    ''' empty string, so the second-to-last element is the folder with its trailing backslash.
    ''' </summary>
    Dim ruta_raw() As String = Split(Application.ExecutablePath, nombre)
    Dim ruta = ruta_raw(ruta_raw.Count - 2)
    ''' <summary>
    ''' Length of the config file when the service last read it. operador and Timer2 compare against
    ''' it to detect a new write.
    ''' </summary>
    Dim read_length As Long = 0
    ''' <summary>
    ''' Makes the first service poll play the Windows ambient even when field 2 is False.
    ''' </summary>
    Dim startup_flag As Boolean = False
    Dim master_file As String = ruta + "config.txt"

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Disabling first makes this dispatch run once per launch.
        Timer1.Enabled = False

        If IO.File.Exists(master_file) = False Then
            ' A missing file is created with five fields and no trailing separator, the same shape
            ' that /amb-kill writes.
            IO.File.WriteAllText(master_file, "False#/#False#/#False#/#False#/#False")
        End If

        Dim args
        Try
            args = Environment.GetCommandLineArgs

        Catch ex As Exception
            args = "/service"
        End Try

        Dim lines() As String = Split(IO.File.ReadAllText(master_file), "#/#")

        Try
            ' With no argument, args(1) throws IndexOutOfRangeException, which is caught below to
            ' open MainMenu.
            Select Case args(1).ToString
                Case ""
                    MainMenu.Show()
                    Me.Close()
                    Exit Sub
                Case Nothing
                    MainMenu.Show()
                    Me.Close()
                Case "/login"
                    ' Assigning True to a String element stores the text "True". The service
                    ' converts it back to Boolean when it compares.
                    lines(0) = True
                Case "/logout"
                    lines(1) = True
                Case "/amb-kill"
                    lines(0) = False
                    lines(1) = False
                    lines(2) = False
                    lines(3) = False
                    lines(4) = False
                    ' The default content, without the trailing separator, also tells the service to
                    ' stop its ambient.
                    IO.File.WriteAllText(master_file, "False#/#False#/#False#/#False#/#False")
                    End
                Case "/amb-windows"
                    lines(2) = True
                Case "/amb-lockscreen"
                    lines(3) = True
                Case "/amb-idle"
                    lines(4) = True
                Case "/service"
                    ' This instance stays running: startup_flag makes the first poll play the
                    ' Windows ambient, and operador takes over the polling.
                    startup_flag = True
                    operador.Enabled = True
                    Exit Sub
            End Select
            ' The trailing separator makes the service see six fields, so it plays the flagged
            ' sound instead of stopping the ambient. End then quits this event-only instance.
            IO.File.WriteAllText(master_file, lines(0) + "#/#" + lines(1) + "#/#" + lines(2) + "#/#" + lines(3) + "#/#" + lines(4) + "#/#")
            End
        Catch ex As IndexOutOfRangeException
            MainMenu.Show()
            Me.Close()
        End Try

    End Sub
    Private Sub operador_Tick(sender As Object, e As EventArgs) Handles operador.Tick

        Dim lines() As String
        Dim info As IO.FileInfo = New IO.FileInfo(master_file)

        ' Only a change in length counts as a new write, so a write with the same length as the
        ' last read is skipped.
        If info.Length = read_length Then
            Exit Sub
        Else
            lines = Split(IO.File.ReadAllText(master_file), "#/#")
            read_length = info.Length
        End If

        ' The ElseIf chain handles at most one flag per read, in the order login, logout, Windows
        ' ambient, lock screen, idle. A flag whose audio setting is empty stays True and keeps the
        ' flags below it from being handled.
        If lines(0) = True Then
            winplayer.settings.setMode("Loop", False)
            If My.Settings.audio_login <> "" Then
                lines(0) = False
                lockscreen_pending = False
                If My.Settings.player = "native" Then
                    ' WaitToComplete blocks this UI thread until the clip ends.
                    My.Computer.Audio.Play(My.Settings.audio_login, AudioPlayMode.WaitToComplete)
                ElseIf My.Settings.player = "winplayer" Then
                    winplayer.URL = My.Settings.audio_login
                    winplayer.Ctlcontrols.play()
                End If
            End If

        ElseIf lines(1) = True Then
            winplayer.settings.setMode("Loop", False)
            If My.Settings.audio_logout <> "" Then
                lines(1) = False
                lockscreen_pending = False
                If My.Settings.player = "native" Then
                    My.Computer.Audio.Play(My.Settings.audio_logout, AudioPlayMode.WaitToComplete)
                    ' After the blocking logout clip, the lock-screen ambient loops in the
                    ' background. Winplayer instead defers this to Timer2 through
                    ' lockscreen_pending.
                    If My.Settings.audio_ambientLockScreen <> "" Then My.Computer.Audio.Play(My.Settings.audio_ambientLockScreen, AudioPlayMode.BackgroundLoop)
                ElseIf My.Settings.player = "winplayer" Then
                    winplayer.URL = My.Settings.audio_logout
                    winplayer.Ctlcontrols.play()
                    lockscreen_pending = True
                End If
            End If

        ElseIf lines(2) = True Or startup_flag = True Then
            startup_flag = False
            winplayer.settings.setMode("Loop", False)
            If My.Settings.audio_ambientWindows <> "" Then
                lines(2) = False
                lockscreen_pending = False
                If My.Settings.player = "native" Then
                    My.Computer.Audio.Play(My.Settings.audio_ambientWindows, AudioPlayMode.WaitToComplete)
                    If My.Settings.audio_ambientLockScreen <> "" Then My.Computer.Audio.Play(My.Settings.audio_ambientLockScreen, AudioPlayMode.BackgroundLoop)
                ElseIf My.Settings.player = "winplayer" Then
                    winplayer.URL = My.Settings.audio_ambientWindows
                    winplayer.Ctlcontrols.play()
                    lockscreen_pending = True
                End If
            End If

        ElseIf lines(3) = True Then
            winplayer.settings.setMode("Loop", False)
            If My.Settings.audio_ambientLockScreen <> "" Then
                lines(3) = False
                lockscreen_pending = False
                If My.Settings.player = "native" Then
                    My.Computer.Audio.Play(My.Settings.audio_ambientLockScreen, AudioPlayMode.BackgroundLoop)
                ElseIf My.Settings.player = "winplayer" Then
                    winplayer.URL = My.Settings.audio_ambientLockScreen
                    winplayer.settings.setMode("Loop", True)
                    winplayer.Ctlcontrols.play()
                End If
            End If

        ElseIf lines(4) = True Then
            winplayer.settings.setMode("Loop", False)
            If My.Settings.audio_ambientIdle <> "" Then
                lines(4) = False
                lockscreen_pending = False
                If My.Settings.player = "native" Then
                    My.Computer.Audio.Play(My.Settings.audio_ambientIdle, AudioPlayMode.BackgroundLoop)
                ElseIf My.Settings.player = "winplayer" Then
                    winplayer.URL = My.Settings.audio_ambientIdle
                    winplayer.settings.setMode("Loop", True)
                    winplayer.Ctlcontrols.play()
                End If
            End If

        ElseIf lines.Count = 5 Then
            ' Only /amb-kill (or a new file) writes no trailing separator: the ambient stops.
            lockscreen_pending = False
            winplayer.Ctlcontrols.stop()
            My.Computer.Audio.Stop()
        End If
        ' The file is written back with a trailing separator and the handled flag set to False.
        ' After /login, for example, the file holds True and four False with six separators, 42
        ' characters. The rewrite is 43 characters, so the next tick reads once more, finds
        ' nothing set, and the length then settles at 43.
        IO.File.WriteAllText(master_file, lines(0) + "#/#" + lines(1) + "#/#" + lines(2) + "#/#" + lines(3) + "#/#" + lines(4) + "#/#")

    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' While winplayer is still playing a clip, both the reset and the lock-screen follow-up
        ' wait.
        If winplayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            Exit Sub
        End If
        ' While nothing is playing and no follow-up is pending, all flags are reset every 200 ms once
        ' the service has read them.
        If lockscreen_pending = False Then
            ' The reset only happens when the length matches the service's last read, so a fresh
            ' event write is not wiped before operador sees it.
            If New IO.FileInfo(master_file).Length = read_length Then IO.File.WriteAllText(master_file, "False#/#False#/#False#/#False#/#False#/#")
            Exit Sub
        ElseIf lockscreen_pending = True Then
            If My.Settings.player = "native" Then
                lockscreen_pending = False
                My.Computer.Audio.Play(My.Settings.audio_ambientLockScreen, AudioPlayMode.BackgroundLoop)
                Exit Sub
            ElseIf My.Settings.player = "winplayer" Then
                lockscreen_pending = False
                winplayer.URL = My.Settings.audio_ambientLockScreen
                winplayer.settings.setMode("Loop", True)
                winplayer.Ctlcontrols.play()
                Exit Sub
            End If
        End If


    End Sub

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Sub killProgram()
        Dim myProcessStartInfo As ProcessStartInfo
        ' Forcibly ends every process running under this executable's file name, this one
        ' included, with no console window shown.
        myProcessStartInfo = New ProcessStartInfo("taskkill.exe", "/F /IM """ + nombre + """")
        myProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Process.Start(myProcessStartInfo)
    End Sub
End Class
