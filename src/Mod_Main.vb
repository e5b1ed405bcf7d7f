''' <summary>
''' Holds state shared between the forms: the last-modified times that Sauvegarde_NewFich reads for
''' the source file and its backup copy, and the lang table of interface strings. Change_lang fills
''' lang from the Choix_Lang setting. It then relabels the tray menu items on the default
''' Form_Notify instance and sets their check marks, so it is called again after every change of
''' that setting.
''' </summary>
Module Mod_Main
    ''' <summary>
    ''' Filled by Sauvegarde_NewFich on each check and compared there as text with
    ''' Attribut_FichDest.
    ''' </summary>
    Public Attribut_FichSource As DateTime
    Public Attribut_FichDest As DateTime


    Public choix_lang As String
    ''' <summary>
    ''' lang(20) declares 21 slots, 0 to 20. Change_lang fills 0 to 15, so the rest stay Nothing.
    ''' </summary>
    Public lang(20) As String

    ''' <summary>
    ''' Any value other than "fr" gives English. This must run before the timer reads lang(5),
    ''' lang(6) and lang(11). Form_Notify_Load calls it first, on the same thread.
    ''' </summary>
    Public Sub Change_lang()
        ' Both branches write the same indices, so the meaning of each index does not depend on
        ' the language.
        Select Case My.Settings.Choix_Lang
            Case "fr"
                lang(0) = "Français"
                lang(1) = "Anglais"
                lang(2) = "Nom du fichier à vérifier"
                lang(3) = "Répertoire de sauvegarde du fichier modifié"
                lang(4) = "Vérifier automatiquement le fichier toutes les "
                lang(5) = "Sauvegarde automatique dans"
                lang(6) = "secondes"
                lang(7) = "Vérifier Maintenant"
                lang(8) = "Vérification en cours..."
                lang(9) = "Pas de vérification en cours !!!"
                lang(10) = "Fichiers"
                lang(11) = "Arrêt"

                'menu
                lang(12) = "Ouvrir"
                lang(13) = "Quitter"
                lang(14) = "Langue"
                lang(15) = "Afficher un messages de notification lors de la mise à jour du fichier"

            Case Else
                lang(0) = "French"
                lang(1) = "English"
                lang(2) = "Name of the file to check"
                lang(3) = "Modified file backup directory"
                lang(4) = "Automatically check the file all the"
                lang(5) = "Automatic backup in"
                lang(6) = "seconds"
                lang(7) = "Check now"
                lang(8) = "Check in progress..."
                lang(9) = "Current audit no!"
                lang(10) = "Files"
                lang(11) = "Stop"

                'menu
                lang(12) = "Open"
                lang(13) = "Exit"
                lang(14) = "Language"
                lang(15) = "Show notification messages to update the file"

        End Select
        'menu
        Form_Notify.OuvrirToolStripMenuItem.Text = lang(12)
        Form_Notify.LangueToolStripMenuItem.Text = lang(14)
        ' Both items are cleared first and one is set below, leaving exactly one language checked.
        Form_Notify.FrançaisToolStripMenuItem.Checked = False
        Form_Notify.AnglaisToolStripMenuItem.Checked = False

        Select Case My.Settings.Choix_Lang
            Case "fr"
                Form_Notify.FrançaisToolStripMenuItem.Checked = True
            Case Else
                Form_Notify.AnglaisToolStripMenuItem.Checked = True

        End Select
        ' Item captions follow the current language, so in English the French item reads "French".
        Form_Notify.FrançaisToolStripMenuItem.Text = lang(0)
        Form_Notify.AnglaisToolStripMenuItem.Text = lang(1)
        Form_Notify.QuitterToolStripMenuItem.Text = lang(13)
    End Sub


End Module
