<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs on a thread of its own, so that Program.Forms gives it new forms. The settings are
''' the program's own and live in the temporary HOME that the test command hands to the test host.
''' </summary>
Module Jobs
    ''' <summary>
    ''' Module fields are set once per test process, so every test shares this one random folder;
    ''' Run deletes and recreates it so each test starts from the same files.
    ''' </summary>
    Public ReadOnly Work As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Path.GetRandomFileName())
    Public ReadOnly Watched As String = Path.Combine(Work, "watched.txt")
    ''' <summary>
    ''' The trailing backslash lets tests build paths by plain concatenation, as in Backups &amp;
    ''' "watched.txt", and compare it with the Dir_Output text unchanged.
    ''' </summary>
    Public ReadOnly Backups As String = Path.Combine(Work, "backups") & "\"

    ''' <summary>
    ''' Saves settings for an existing watched file and an empty backup folder, then runs the test.
    ''' A test that is still running after a minute waits on a message box.
    ''' </summary>
    Public Sub Run(test As Action, Optional choix_lang As String = "en")
        ' The recursive delete removes backups and dated copies left by an earlier test, since the
        ' backups folder sits inside Work.
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        ' Creating Backups also creates Work as its parent.
        Directory.CreateDirectory(Backups)
        ' The tests below expect "v1" as the content of the first backup copy.
        File.WriteAllText(Watched, "v1")
        ' These values are saved before the test thread starts, so they are the baseline on disk.
        ' A Saved() result that differs from them shows that the test's own actions wrote to disk.
        With Program.Settings
            .File_Source = Watched
            .Dir_Output = Backups
            .b_chk_auto = False
            .b_chk_info = True
            .Scan_Time = 10
            .Choix_Lang = choix_lang
            .Save()
        End With

        ' The test thread writes failure. It is read here only after Join has returned True, so
        ' the thread has already ended.
        Dim failure As Exception = Nothing
        ' Each test gets a new thread, and so new forms. The Finally block disposes both forms
        ' even when the test throws, so no window outlives its test.
        Dim ui As New Thread(Sub()
                                 Try
                                     test()
                                 Catch ex As Exception
                                     ' The exception is caught and kept. An unhandled exception on
                                     ' a worker thread would end the whole test host instead of
                                     ' failing this one test.
                                     failure = ex
                                 Finally
                                     Program.Forms.Form_Config.Dispose()
                                     Program.Forms.Form_Notify.Dispose()
                                 End Try
                             End Sub)
        ' Windows Forms expects a single-threaded apartment, and it must be set before Start.
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ' 60000 ms is one minute. A modal message box would block the thread, and the timeout
        ' turns that hang into a failed assertion. The blocked thread is left running.
        Assert.True(ui.Join(60000), "The test did not end; a message box is open.")
        ' The original exception is kept as InnerException, so its stack trace survives when the
        ' failure is raised on the test runner's thread.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Handles the window messages, timer ticks among them, until done or 5 s.</summary>
    Public Sub Pump(done As Func(Of Boolean))
        ' done is checked first, so the loop returns at once if it already holds. On timeout it
        ' returns quietly and leaves the failure to the caller's next Assert.
        Dim until As Date = Now.AddSeconds(5)
        Do Until done() OrElse Now > until
            ' DoEvents delivers the queued messages on this thread, so a form timer's Tick can
            ' run. The 50 ms sleep keeps the loop from spinning, giving about 100 rounds in 5 s.
            Application.DoEvents()
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>A new MySettings, which reads the saved settings from disk.</summary>
    Public Function Saved() As Program.MySettings
        ' Compared with Program.Settings, this shows whether a change reached disk or lives only
        ' in memory.
        Return New Program.MySettings()
    End Function
End Module

Public Class Start
    <Fact>
    Public Sub Without_watched_file_checking_stops_and_settings_open()
        Jobs.Run(Sub()
                     ' The missing file and folder are set in memory only. Showing Form_Notify
                     ' must then turn checking off, fall back to My Documents for the output
                     ' folder and open the settings window.
                     Program.Settings.File_Source = Path.Combine(Work, "missing.txt")
                     Program.Settings.Dir_Output = Path.Combine(Work, "missing") & "\"
                     Program.Settings.b_chk_auto = True
                     Program.Forms.Form_Notify.Show()

                     ' The baseline already saved False, so this checks that the True set above in
                     ' memory was not persisted.
                     Assert.False(Saved().b_chk_auto)
                     Assert.Equal(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments & "\", Program.Settings.Dir_Output)
                     Assert.True(Directory.Exists(Program.Settings.Dir_Output))
                     Assert.Equal("Open", Program.Forms.Form_Notify.OuvrirToolStripMenuItem.Text)
                     Assert.Equal("Exit", Program.Forms.Form_Notify.QuitterToolStripMenuItem.Text)
                     Assert.NotNull(Program.Forms.Form_Notify.ntInc.Icon)
                     Assert.True(Program.Forms.Form_Config.Visible)
                 End Sub)
    End Sub
End Class

Public Class Settings_window
    <Fact>
    Public Sub Shows_the_saved_settings_in_the_chosen_language()
        ' Run saves "fr", so the settings window is expected to show French labels.
        Jobs.Run(Sub()
                     Program.Settings.b_chk_auto = True
                     Program.Settings.b_chk_info = False
                     Program.Settings.Scan_Time = 7
                     Program.Forms.Form_Notify.Show()
                     Program.Forms.Form_Notify.OuvrirToolStripMenuItem.PerformClick()
                     With Program.Forms.Form_Config
                         Assert.True(.Visible)
                         Assert.Equal("Nom du fichier à vérifier", .Label_File_SOURCE.Text)
                         Assert.Equal(Watched, .txt_File_Source.Text)
                         ' White marks an existing source file. The second opening below expects
                         ' OrangeRed for a missing one.
                         Assert.Equal(Color.White, .txt_File_Source.BackColor)
                         Assert.Equal(Backups, .txt_Dir_Output.Text)
                         Assert.Equal("7", .txt_auto.Text)
                         Assert.True(.chk_auto.Checked)
                         Assert.False(.chk_Info.Checked)
                         Assert.Equal("Sauvegarde automatique dans 7 secondes", .TSSL_info.Text)
                         .Close()
                     End With

                     ' These changes are made in memory after Close. The second menu click must
                     ' pick them up: OrangeRed for the missing file and the stopped status text.
                     Program.Settings.File_Source = Path.Combine(Work, "missing.txt")
                     Program.Settings.b_chk_auto = False
                     Program.Forms.Form_Notify.OuvrirToolStripMenuItem.PerformClick()
                     Assert.Equal(Color.OrangeRed, Program.Forms.Form_Config.txt_File_Source.BackColor)
                     Assert.Equal("Arrêt", Program.Forms.Form_Config.TSSL_info.Text)
                 End Sub, "fr")
    End Sub
End Class

Public Class Automatic_checking
    <Fact>
    Public Sub Check_box_and_interval_drive_the_timer()
        Jobs.Run(Sub()
                     ' At start the timer ticks with checking off, and makes no backup.
                     Program.Settings.Scan_Time = 1
                     Program.Forms.Form_Notify.Show()
                     Pump(Function() Program.Forms.Form_Notify.ntInc.Text.EndsWith(" - Stop"))
                     Assert.EndsWith(" - Stop", Program.Forms.Form_Notify.ntInc.Text)
                     Assert.Empty(Directory.GetFiles(Backups))
                     Program.Forms.Form_Config.Show()
                     With Program.Forms.Form_Config
                         ' Each toggle is expected to switch Timer_FileChange and save b_chk_auto
                         ' at once.
                         .chk_auto.Checked = True
                         Assert.True(Program.Forms.Form_Notify.Timer_FileChange.Enabled)
                         Assert.True(Saved().b_chk_auto)
                         .chk_auto.Checked = False
                         Assert.False(Program.Forms.Form_Notify.Timer_FileChange.Enabled)
                         Assert.False(Saved().b_chk_auto)

                         ' "5" is saved. "0" is rejected and 5 stays saved. "abc" is replaced by
                         ' "10" in the box, and 10 is saved.
                         .txt_auto.Text = "5"
                         Assert.Equal(5, Saved().Scan_Time)
                         .txt_auto.Text = "0"
                         Assert.Equal(5, Saved().Scan_Time)
                         .txt_auto.Text = "abc"
                         Assert.Equal("10", .txt_auto.Text)
                         Assert.Equal(10, Saved().Scan_Time)

                         .txt_auto.Text = "1"
                         .chk_auto.Checked = True
                         Pump(Function() File.Exists(Backups & "watched.txt"))
                         Assert.Equal("Automatic backup in 1 seconds", .TSSL_info.Text)
                         Assert.Equal(.TSSL_info.Text, Program.Forms.Form_Notify.ntInc.Text)
                         File.WriteAllText(Watched, "v2")
                         ' A write time an hour ahead makes the watched file look newer than its
                         ' backup. The next tick is then expected to add a dated copy beside the
                         ' new "watched.txt", giving two files.
                         File.SetLastWriteTime(Watched, Now.AddHours(1))
                         Pump(Function() Directory.GetFiles(Backups).Length = 2)
                         Assert.Equal("v2", File.ReadAllText(Backups & "watched.txt"))
                     End With
                 End Sub)
    End Sub
End Class

Public Class Backup
    <Fact>
    Public Sub Check_now_keeps_the_old_version_under_a_dated_name()
        Jobs.Run(Sub()
                     Program.Forms.Form_Notify.Show()
                     Program.Forms.Form_Config.Show()
                     ' The first click copies v1. The second click, with nothing changed, must add
                     ' no file.
                     Program.Forms.Form_Config.Button_Now.PerformClick()
                     Assert.Equal("v1", File.ReadAllText(Backups & "watched.txt"))
                     Assert.Equal(1, Directory.GetFiles(Backups).Length)
                     Program.Forms.Form_Config.Button_Now.PerformClick()
                     Assert.Equal(1, Directory.GetFiles(Backups).Length)

                     File.WriteAllText(Watched, "v2")
                     File.SetLastWriteTime(Watched, Now.AddHours(1))
                     Program.Forms.Form_Config.Button_Now.PerformClick()
                     ' Single fails unless exactly one dated copy exists, and that copy must hold
                     ' the old "v1".
                     Dim dated As String = Directory.GetFiles(Backups, "watched_*.txt").Single()
                     Assert.Equal("v1", File.ReadAllText(dated))
                     Assert.Equal("v2", File.ReadAllText(Backups & "watched.txt"))

                     Program.Settings.File_Source = Path.Combine(Work, "missing.txt")
                     ' This is called directly with a missing source, and is expected to mark the
                     ' open settings window's source box OrangeRed.
                     Program.Forms.Form_Notify.Sauvegarde_NewFich()
                     Assert.Equal(Color.OrangeRed, Program.Forms.Form_Config.txt_File_Source.BackColor)
                 End Sub)
    End Sub
End Class

Public Class Notifications
    <Fact>
    Public Sub Balloon_names_the_dated_copy_only_when_chosen()
        Jobs.Run(Sub()
                     Program.Forms.Form_Notify.Show()
                     Program.Forms.Form_Config.Show()
                     With Program.Forms.Form_Notify
                         ' The first call makes the plain backup. With info turned off, the dated
                         ' copy made by the second call must leave the balloon text empty.
                         .Sauvegarde_NewFich()
                         Program.Forms.Form_Config.chk_Info.Checked = False
                         File.SetLastWriteTime(Watched, Now.AddHours(1))
                         .Sauvegarde_NewFich()
                         Assert.Equal("", .ntInc.BalloonTipText)

                         Program.Forms.Form_Config.chk_Info.Checked = True
                         File.SetLastWriteTime(Watched, Now.AddHours(2))
                         Thread.Sleep(1000)
                         .Sauvegarde_NewFich()
                         ' By now two dated copies exist. The balloon is expected to name the one
                         ' whose file name sorts last.
                         Assert.Equal(Path.GetFileName(Directory.GetFiles(Backups, "watched_*.txt").Max()), .ntInc.BalloonTipText)
                     End With
                 End Sub)
    End Sub

    <Fact>
    Public Sub Closing_the_settings_window_tells_whether_checking_runs()
        Jobs.Run(Sub()
                     Program.Forms.Form_Notify.Show()
                     Program.Forms.Form_Config.Show()
                     Program.Forms.Form_Config.chk_auto.Checked = True
                     ' window keeps the instance that is closed, so Visible is read from that
                     ' form.
                     Dim window As Form = Program.Forms.Form_Config
                     window.Close()
                     Assert.False(window.Visible)
                     Assert.Equal("Check in progress...", Program.Forms.Form_Notify.ntInc.BalloonTipText)

                     ' Checking is turned off in memory only. Closing the window again must report
                     ' that checking is not running.
                     Program.Settings.b_chk_auto = False
                     Program.Forms.Form_Config.Show()
                     Program.Forms.Form_Config.Close()
                     Assert.Equal("Current audit no!", Program.Forms.Form_Notify.ntInc.BalloonTipText)
                 End Sub)
    End Sub
End Class

Public Class Language
    <Fact>
    Public Sub Menu_choice_is_saved_and_relabels_at_once()
        Jobs.Run(Sub()
                     With Program.Forms.Form_Notify
                         .Show()
                         ' Run already saved "fr", so this click is expected to relabel and check
                         ' the menu items. The save itself is proven by the English click below,
                         ' which must change the saved value to "en".
                         .FrançaisToolStripMenuItem.PerformClick()
                         Assert.Equal("fr", Saved().Choix_Lang)
                         Assert.Equal("Ouvrir", .OuvrirToolStripMenuItem.Text)
                         Assert.True(.FrançaisToolStripMenuItem.Checked)
                         Assert.False(.AnglaisToolStripMenuItem.Checked)

                         .AnglaisToolStripMenuItem.PerformClick()
                         Assert.Equal("en", Saved().Choix_Lang)
                         Assert.Equal("Open", .OuvrirToolStripMenuItem.Text)
                         Assert.Equal("Language", .LangueToolStripMenuItem.Text)
                         Assert.False(.FrançaisToolStripMenuItem.Checked)
                         Assert.True(.AnglaisToolStripMenuItem.Checked)
                     End With
                 End Sub, "fr")
    End Sub
End Class

Public Class Settings_last
    <Fact>
    Public Sub Control_change_is_read_back_from_disk()
        Jobs.Run(Sub()
                     Program.Forms.Form_Notify.Show()
                     Program.Forms.Form_Config.Show()
                     ' A checkbox change alone, with no save button, is expected to reach disk.
                     Program.Forms.Form_Config.chk_Info.Checked = False
                     Assert.False(Saved().b_chk_info)
                 End Sub)
    End Sub
End Class
