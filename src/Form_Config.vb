' Settings window for the watched source file, the output folder, automatic scanning, the scan
' interval and the info option. Load fills every control from My.Settings and from localized texts
' taken from lang. Each edit is written back to My.Settings and saved at once. The auto checkbox
' also switches Form_Notify's file-change timer, and "Now" asks Form_Notify to save a new copy.
' Closing hides the window and shows a balloon through Form_Notify.
Imports System.IO

Public Class Form_Config


    Private Sub Form_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & " - " & Application.ProductVersion

        With My.Settings
            ' The box turns orange-red when the stored path is missing; this colour is only
            ' checked here and after the file dialog, not while the text is typed.
            If System.IO.File.Exists(.File_Source) Then
                txt_File_Source.BackColor = Color.White
            Else
                txt_File_Source.BackColor = Color.OrangeRed
            End If

            Label_File_SOURCE.Text = lang(2)
            Label_Dir_OUTPUT.Text = lang(3)
            chk_auto.Text = lang(4)
            chk_Info.Text = lang(15)
            Button_Now.Text = lang(7)

            txt_File_Source.Text = .File_Source
            txt_Dir_Output.Text = .Dir_Output
            chk_auto.Checked = .b_chk_auto
            chk_Info.Checked = .b_chk_info
            ' Enabled directly because CheckedChanged only fires when Checked actually changes, so
            ' loading an unchanged value would not start the timer.
            Form_Notify.Timer_FileChange.Enabled = .b_chk_auto
            ' Assigning the stored value raises TextChanged, which saves it again.
            txt_auto.Text = .Scan_Time
            If .b_chk_auto Then
                ' With Scan_Time 10 this reads lang(5) & " 10 " & lang(6).
                TSSL_info.Text = lang(5) & " " & .Scan_Time & " " & lang(6)
            Else
                TSSL_info.Text = lang(11)
            End If
        End With

    End Sub


    Private Sub Form_Config_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hidden first so the balloon appears once the window is gone; its text depends on whether
        ' automatic scanning is on.
        Me.Hide()

        'Affiche un petit message à l'utilisateur.
        If My.Settings.b_chk_auto Then
            Form_Notify.Afficher_Info_bulle(Application.ProductName, lang(8))
        Else
            Form_Notify.Afficher_Info_bulle(Application.ProductName, lang(9))
        End If

    End Sub


    Private Sub Button_ChangeDestDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ChangeDestDir.Click
        With FBD
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = My.Settings.Dir_Output
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A trailing backslash is appended so the stored folder always ends with a
                ' separator.
                txt_Dir_Output.Text = FBD.SelectedPath & "\"
                ' Short results such as "\" from an empty selection are shown but not stored.
                If Len(txt_Dir_Output.Text) > 3 Then
                    'Stocke le répertoire dans les settings.
                    My.Settings.Dir_Output = txt_Dir_Output.Text
                    My.Settings.Save()
                End If
            End If
        End With
    End Sub


    Private Sub chk_auto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_auto.CheckedChanged
        'Démarrage de la surveillance du fichier.
        Form_Notify.Timer_FileChange.Enabled = chk_auto.Checked
        'Stocke le résultat dans les settings (sauvegarde automatique activée ou non).
        My.Settings.b_chk_auto = chk_auto.Checked
        My.Settings.Save()
    End Sub


    Private Sub txt_auto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_auto.TextChanged
        'Pas de saisie de valeurs négatives ou égales à 0.
        Try
            ' The text is converted to a number for the comparison, so empty or non-numeric input
            ' throws and falls into the Catch. Zero or negative values are simply not saved.
            If txt_auto.Text > 0 Then
                My.Settings.Scan_Time = txt_auto.Text

                My.Settings.Save()
            End If

        Catch ex As Exception
            ' Setting the text raises TextChanged again, and "10" then passes the check and is
            ' saved a second time; "abc" thus ends as 10.
            txt_auto.Text = "10" 'Valeur par défaut 10 secondes
            My.Settings.Scan_Time = txt_auto.Text

            My.Settings.Save()
        End Try

    End Sub


    Private Sub Choisir_FIchier()
        With OFD
            .Title = Application.ProductName
            .FileName = My.Settings.File_Source
            ' For a String, comparing with Nothing also matches an empty path, so both start in My
            ' Documents.
            If My.Settings.File_Source = Nothing Then
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\"
            Else
                .InitialDirectory = Path.GetDirectoryName(My.Settings.File_Source)
            End If
            .Filter = lang(10) & "|*.*"
            .Multiselect = False
        End With

        ' On Cancel the settings stay unchanged, but the colour check below still runs.
        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then

            My.Settings.File_Source = OFD.FileName
            My.Settings.Save()

            txt_File_Source.Text = OFD.FileName

        End If

        If System.IO.File.Exists(My.Settings.File_Source) Then
            txt_File_Source.BackColor = Color.White
        Else
            txt_File_Source.BackColor = Color.OrangeRed
        End If
    End Sub

    Private Sub Button_ChangeSourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ChangeSourceFile.Click
        Choisir_FIchier()
    End Sub


    Private Sub Button_Now_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Now.Click
        If System.IO.File.Exists(My.Settings.File_Source) Then
            ' Disabled while the copy runs to block repeated clicks; a missing source file opens
            ' the chooser instead.
            Button_Now.Enabled = False
            Form_Notify.Sauvegarde_NewFich()
            Button_Now.Enabled = True
        Else
            Choisir_FIchier()
        End If
    End Sub

    Private Sub chk_Info_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Info.CheckedChanged

        ' Stored immediately, like every other option on this form.
        My.Settings.b_chk_info = chk_Info.Checked
        My.Settings.Save()

    End Sub
End Class
