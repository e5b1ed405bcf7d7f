<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Config
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Config))
        Me.txt_File_Source = New System.Windows.Forms.TextBox()
        Me.Button_ChangeDestDir = New System.Windows.Forms.Button()
        Me.txt_Dir_Output = New System.Windows.Forms.TextBox()
        Me.Button_ChangeSourceFile = New System.Windows.Forms.Button()
        Me.Button_Now = New System.Windows.Forms.Button()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSSL_info = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_Dir_OUTPUT = New System.Windows.Forms.Label()
        Me.Label_File_SOURCE = New System.Windows.Forms.Label()
        Me.txt_auto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chk_auto = New System.Windows.Forms.CheckBox()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.chk_Info = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_File_Source
        '
        Me.txt_File_Source.Location = New System.Drawing.Point(15, 25)
        Me.txt_File_Source.Name = "txt_File_Source"
        Me.txt_File_Source.Size = New System.Drawing.Size(468, 20)
        Me.txt_File_Source.TabIndex = 0
        '
        'Button_ChangeDestDir
        '
        Me.Button_ChangeDestDir.Location = New System.Drawing.Point(489, 64)
        Me.Button_ChangeDestDir.Name = "Button_ChangeDestDir"
        Me.Button_ChangeDestDir.Size = New System.Drawing.Size(40, 20)
        Me.Button_ChangeDestDir.TabIndex = 1
        Me.Button_ChangeDestDir.Text = "..."
        Me.Button_ChangeDestDir.UseVisualStyleBackColor = True
        '
        'txt_Dir_Output
        '
        Me.txt_Dir_Output.Location = New System.Drawing.Point(15, 64)
        Me.txt_Dir_Output.Name = "txt_Dir_Output"
        Me.txt_Dir_Output.Size = New System.Drawing.Size(468, 20)
        Me.txt_Dir_Output.TabIndex = 2
        '
        'Button_ChangeSourceFile
        '
        Me.Button_ChangeSourceFile.Location = New System.Drawing.Point(489, 25)
        Me.Button_ChangeSourceFile.Name = "Button_ChangeSourceFile"
        Me.Button_ChangeSourceFile.Size = New System.Drawing.Size(40, 20)
        Me.Button_ChangeSourceFile.TabIndex = 3
        Me.Button_ChangeSourceFile.Text = "..."
        Me.Button_ChangeSourceFile.UseVisualStyleBackColor = True
        '
        'Button_Now
        '
        Me.Button_Now.Location = New System.Drawing.Point(401, 90)
        Me.Button_Now.Name = "Button_Now"
        Me.Button_Now.Size = New System.Drawing.Size(128, 20)
        Me.Button_Now.TabIndex = 4
        Me.Button_Now.Text = "Vérifier Maintenant"
        Me.Button_Now.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_info})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 144)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(541, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSSL_info
        '
        Me.TSSL_info.Name = "TSSL_info"
        Me.TSSL_info.Size = New System.Drawing.Size(170, 17)
        Me.TSSL_info.Text = "Sauvegarde automatique dans "
        '
        'Label_Dir_OUTPUT
        '
        Me.Label_Dir_OUTPUT.AutoSize = True
        Me.Label_Dir_OUTPUT.Location = New System.Drawing.Point(12, 48)
        Me.Label_Dir_OUTPUT.Name = "Label_Dir_OUTPUT"
        Me.Label_Dir_OUTPUT.Size = New System.Drawing.Size(212, 13)
        Me.Label_Dir_OUTPUT.TabIndex = 7
        Me.Label_Dir_OUTPUT.Text = "Répertoire de sauvegarde du fichier modifié"
        '
        'Label_File_SOURCE
        '
        Me.Label_File_SOURCE.AutoSize = True
        Me.Label_File_SOURCE.Location = New System.Drawing.Point(12, 9)
        Me.Label_File_SOURCE.Name = "Label_File_SOURCE"
        Me.Label_File_SOURCE.Size = New System.Drawing.Size(118, 13)
        Me.Label_File_SOURCE.TabIndex = 8
        Me.Label_File_SOURCE.Text = "Nom du fichier à vérifier"
        '
        'txt_auto
        '
        Me.txt_auto.Location = New System.Drawing.Point(256, 91)
        Me.txt_auto.Name = "txt_auto"
        Me.txt_auto.Size = New System.Drawing.Size(67, 20)
        Me.txt_auto.TabIndex = 9
        Me.txt_auto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(329, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "secondes"
        '
        'chk_auto
        '
        Me.chk_auto.AutoSize = True
        Me.chk_auto.Location = New System.Drawing.Point(15, 93)
        Me.chk_auto.Name = "chk_auto"
        Me.chk_auto.Size = New System.Drawing.Size(235, 17)
        Me.chk_auto.TabIndex = 11
        Me.chk_auto.Text = "Vérifier automatiquement le fichier toutes les "
        Me.chk_auto.UseVisualStyleBackColor = True
        '
        'OFD
        '
        Me.OFD.FileName = "OFD"
        '
        'chk_Info
        '
        Me.chk_Info.AutoSize = True
        Me.chk_Info.Location = New System.Drawing.Point(15, 116)
        Me.chk_Info.Name = "chk_Info"
        Me.chk_Info.Size = New System.Drawing.Size(340, 17)
        Me.chk_Info.TabIndex = 12
        Me.chk_Info.Text = "Afficher un messages de notification lors de la mise à jour du fichier"
        Me.chk_Info.UseVisualStyleBackColor = True
        '
        'Form_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 166)
        Me.Controls.Add(Me.chk_Info)
        Me.Controls.Add(Me.chk_auto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_auto)
        Me.Controls.Add(Me.Label_File_SOURCE)
        Me.Controls.Add(Me.Label_Dir_OUTPUT)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Button_Now)
        Me.Controls.Add(Me.Button_ChangeSourceFile)
        Me.Controls.Add(Me.txt_Dir_Output)
        Me.Controls.Add(Me.Button_ChangeDestDir)
        Me.Controls.Add(Me.txt_File_Source)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Config"
        Me.Text = "Free File Backup Watcher"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_File_Source As System.Windows.Forms.TextBox
    Friend WithEvents Button_ChangeDestDir As System.Windows.Forms.Button
    Friend WithEvents txt_Dir_Output As System.Windows.Forms.TextBox
    Friend WithEvents Button_ChangeSourceFile As System.Windows.Forms.Button
    Friend WithEvents Button_Now As System.Windows.Forms.Button
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSSL_info As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label_Dir_OUTPUT As System.Windows.Forms.Label
    Friend WithEvents Label_File_SOURCE As System.Windows.Forms.Label
    Friend WithEvents txt_auto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk_auto As System.Windows.Forms.CheckBox
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chk_Info As System.Windows.Forms.CheckBox
End Class
