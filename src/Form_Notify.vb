''' <summary>
''' Runs as a hidden tray application that watches one source file and keeps versioned copies of it
''' in a backup folder. Load picks the interface language, makes sure the backup folder exists and,
''' if the source file is missing, turns automatic checking off and opens the configuration form. A
''' one-second timer counts down Scan_Time ticks and then calls Sauvegarde_NewFich. That method
''' compares the modification times of the source and its copy, and when they differ it archives the
''' old copy under a timestamped name. The tray icon and its menu open the configuration form,
''' switch language through Change_lang, or quit.
''' </summary>
Public Class Form_Notify
    Private Function GetOSLanguage() As String
        GetOSLanguage = System.Globalization.CultureInfo.InstalledUICulture.IetfLanguageTag
    End Function

    Private Sub Form_Notify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'vérifie l'existence du repertoire de backup écrit dans la configuration
        'vérifie l'existence du fichier à surveiller écrit dans la configuration
        '     sinon, affiche le form de configuration
        Me.Visible = False

        With My.Settings
            ' Only an empty setting is filled from the OS language, so a choice made from the
            ' language menu is kept across runs.
            If .Choix_Lang = vbNullString Then
                Dim str() As String
                ' An IETF tag such as "fr-CA" splits into "fr" and "CA". Only the first part
                ' decides, so any French variant gives French and everything else gives English.
                str = Split(GetOSLanguage(), "-")
                If str(0) = "fr" Then
                    .Choix_Lang = "fr"
                Else
                    .Choix_Lang = "en"
                End If
            End If
            Change_lang()

            'vérification de l'existence du dossier pour les sauvegardes
            If System.IO.Directory.Exists(.Dir_Output) Then
            Else
                ' Paths are built by appending a file name directly to Dir_Output, so the fallback
                ' keeps the trailing backslash.
                .Dir_Output = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\"
                System.IO.Directory.CreateDirectory(.Dir_Output)
            End If

            If System.IO.File.Exists(.File_Source) Then
            Else
                Beep()
                ' Automatic checking is switched off and saved. The timer keeps counting but makes
                ' no backup until checking is enabled again in the configuration form.
                My.Settings.b_chk_auto = False
                My.Settings.Save()
                Form_Config.Show()

            End If

        End With

        ntInc.Icon = My.Resources.save
    End Sub


    Private Sub OuvrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuvrirToolStripMenuItem.Click
        Form_Config.Show()
    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        ' End stops the process at once without the normal form closing, so the icon is hidden
        ' first and does not linger in the tray.
        ntInc.Visible = False
        End
    End Sub


    Private Sub Timer_FileChange_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_FileChange.Tick
        ' With a 1000 ms interval each tick is one second. For Scan_Time = 10 the text counts 10
        ' down to 1, and the check runs on the tenth tick. The counter runs whether or not
        ' b_chk_auto is set; the check runs only when it is set.
        Static i As Integer = 0

        If My.Settings.b_chk_auto Then
            Form_Config.TSSL_info.Text = lang(5) & " " & (My.Settings.Scan_Time - i) & " " & lang(6)
            ntInc.Text = lang(5) & " " & (My.Settings.Scan_Time - i) & " " & lang(6)
        Else
            Form_Config.TSSL_info.Text = lang(11)
            ntInc.Text = Application.ProductName & " - " & lang(11)
        End If
        i += 1
        If i >= My.Settings.Scan_Time Then
            i = 0
            If My.Settings.b_chk_auto Then Sauvegarde_NewFich()
        End If

    End Sub


    Public Sub Sauvegarde_NewFich()
        Try
            Dim date_time_secondes As String


            ' Each call compares the source's last-modified time with that of its same-named copy
            ' in Dir_Output. A missing source only turns the textbox orange-red.
            If System.IO.File.Exists(My.Settings.File_Source) Then
                ' change le style du texbox
                Form_Config.txt_File_Source.BackColor = Color.White
                'Création d'attribut et lecture de la date apportée par l'OS
                Attribut_FichSource = FileDateTime(My.Settings.File_Source)

                If System.IO.File.Exists(My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source)) Then
                    Attribut_FichDest = FileDateTime(My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source))
                Else
                    ' When there is no copy yet, the source is copied first so that the comparison
                    ' below has a time to read.
                    System.IO.File.Copy(My.Settings.File_Source, My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source))
                    Attribut_FichDest = FileDateTime(My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source))
                End If

                ' Both DateTime values are compared as text, so any difference, earlier or later,
                ' counts as a change.
                If StrComp(Attribut_FichSource, Attribut_FichDest, CompareMethod.Binary) <> 0 Then
                    ' Now is converted to text in the current culture, and separators unusable in
                    ' file names are replaced. For example, a value shown as dd/MM/yyyy HH:mm:ss
                    ' becomes dd-MM-yyyy_HH-mm-ss.
                    date_time_secondes = Now
                    date_time_secondes = Replace(date_time_secondes, "#", "")
                    date_time_secondes = Replace(date_time_secondes, "/", "-")
                    date_time_secondes = Replace(date_time_secondes, " ", "_")
                    date_time_secondes = Replace(date_time_secondes, ":", "-")

                    ' The old copy is archived as Name_timestamp.ext, then deleted and replaced by
                    ' a fresh copy of the source. The plain name holds the newest version and the
                    ' timestamped files hold earlier ones.
                    System.IO.File.Copy(My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source), My.Settings.Dir_Output & System.IO.Path.GetFileNameWithoutExtension(My.Settings.File_Source) & "_" & date_time_secondes & System.IO.Path.GetExtension(My.Settings.File_Source))
                    System.IO.File.Delete(My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source))
                    If Not System.IO.File.Exists(My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source)) Then
                        System.IO.File.Copy(My.Settings.File_Source, My.Settings.Dir_Output & System.IO.Path.GetFileName(My.Settings.File_Source))
                    End If

                    If My.Settings.b_chk_info = True Then
                        ' The balloon shows the name of the archive file just written.
                        Call Afficher_Info_bulle(Application.ProductName, System.IO.Path.GetFileNameWithoutExtension(My.Settings.File_Source) & "_" & date_time_secondes & System.IO.Path.GetExtension(My.Settings.File_Source))
                    End If
                End If
            Else
                ' change le style du texbox
                Form_Config.txt_File_Source.BackColor = Color.OrangeRed
            End If
        Catch ex As Exception
            ' Any error during the check, such as a file in use, is shown in a message box instead
            ' of propagating out of the timer handler.
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Afficher_Info_bulle(ByVal titre As String, ByVal message As String)


        ' Nothing is shown if either the title or the message is empty.
        If titre <> vbNullString And message <> vbNullString Then

            ntInc.BalloonTipTitle = titre
            ntInc.BalloonTipText = message

            ' 5000 ms is the requested display time for the balloon.
            ntInc.ShowBalloonTip(5000)


        End If

    End Sub

    Private Sub ntInc_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ntInc.MouseClick
        ' Only a left click opens the configuration form.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Form_Config.Show()
        End If
    End Sub


    Private Sub LangueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LangueToolStripMenuItem.Click

    End Sub


    Private Sub FrançaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrançaisToolStripMenuItem.Click
        ' The choice is saved at once, so it survives a restart and Load does not replace it with
        ' the OS language.
        My.Settings.Choix_Lang = "fr"
        My.Settings.Save()
        Change_lang()
    End Sub


    Private Sub AnglaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnglaisToolStripMenuItem.Click
        My.Settings.Choix_Lang = "en"
        My.Settings.Save()
        Change_lang()
    End Sub
End Class
