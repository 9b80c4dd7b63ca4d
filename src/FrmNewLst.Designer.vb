<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewLst
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewLst))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabListChannels = New System.Windows.Forms.TabPage()
        Me.OptionRTMP = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OptionFlash = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSwf = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OptionWeb = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OptionDirect = New System.Windows.Forms.RadioButton()
        Me.LblUrl = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.BtnAddChannel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.txtCategorie = New System.Windows.Forms.TextBox()
        Me.TxtAdvanced = New System.Windows.Forms.TextBox()
        Me.TxtPlayPath = New System.Windows.Forms.TextBox()
        Me.TxtPageUrl = New System.Windows.Forms.TextBox()
        Me.TabEdit = New System.Windows.Forms.TabPage()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.BtnSave = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.BtnLoad = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.BtnRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.TabCreateFile = New System.Windows.Forms.TabPage()
        Me.BtnCreateFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtConfirmPass = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtListPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtLstChat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtLstName = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabListChannels.SuspendLayout()
        Me.TabEdit.SuspendLayout()
        Me.TabCreateFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabListChannels)
        Me.TabControl1.Controls.Add(Me.TabEdit)
        Me.TabControl1.Controls.Add(Me.TabCreateFile)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(439, 421)
        Me.TabControl1.TabIndex = 68
        '
        'TabListChannels
        '
        Me.TabListChannels.Controls.Add(Me.OptionRTMP)
        Me.TabListChannels.Controls.Add(Me.Label6)
        Me.TabListChannels.Controls.Add(Me.OptionFlash)
        Me.TabListChannels.Controls.Add(Me.Label5)
        Me.TabListChannels.Controls.Add(Me.TxtSwf)
        Me.TabListChannels.Controls.Add(Me.Label4)
        Me.TabListChannels.Controls.Add(Me.OptionWeb)
        Me.TabListChannels.Controls.Add(Me.Label2)
        Me.TabListChannels.Controls.Add(Me.BtnTest)
        Me.TabListChannels.Controls.Add(Me.Label10)
        Me.TabListChannels.Controls.Add(Me.OptionDirect)
        Me.TabListChannels.Controls.Add(Me.LblUrl)
        Me.TabListChannels.Controls.Add(Me.txtTitle)
        Me.TabListChannels.Controls.Add(Me.label1)
        Me.TabListChannels.Controls.Add(Me.BtnAddChannel)
        Me.TabListChannels.Controls.Add(Me.txtLink)
        Me.TabListChannels.Controls.Add(Me.txtCategorie)
        Me.TabListChannels.Controls.Add(Me.TxtAdvanced)
        Me.TabListChannels.Controls.Add(Me.TxtPlayPath)
        Me.TabListChannels.Controls.Add(Me.TxtPageUrl)
        Me.TabListChannels.Location = New System.Drawing.Point(4, 22)
        Me.TabListChannels.Name = "TabListChannels"
        Me.TabListChannels.Padding = New System.Windows.Forms.Padding(3)
        Me.TabListChannels.Size = New System.Drawing.Size(431, 395)
        Me.TabListChannels.TabIndex = 1
        Me.TabListChannels.Text = "Ajout d'une chaine"
        Me.TabListChannels.UseVisualStyleBackColor = True
        '
        'OptionRTMP
        '
        Me.OptionRTMP.AutoSize = True
        Me.OptionRTMP.Checked = True
        Me.OptionRTMP.Location = New System.Drawing.Point(22, 298)
        Me.OptionRTMP.Name = "OptionRTMP"
        Me.OptionRTMP.Size = New System.Drawing.Size(94, 17)
        Me.OptionRTMP.TabIndex = 7
        Me.OptionRTMP.TabStop = True
        Me.OptionRTMP.Text = "Rtmp RealPlay"
        Me.OptionRTMP.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 247)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "Play Path"
        '
        'OptionFlash
        '
        Me.OptionFlash.AutoSize = True
        Me.OptionFlash.Location = New System.Drawing.Point(342, 298)
        Me.OptionFlash.Name = "OptionFlash"
        Me.OptionFlash.Size = New System.Drawing.Size(67, 17)
        Me.OptionFlash.TabIndex = 10
        Me.OptionFlash.Text = "Flash RTP"
        Me.OptionFlash.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 208)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Page Url"
        '
        'TxtSwf
        '
        Me.TxtSwf.Location = New System.Drawing.Point(10, 224)
        Me.TxtSwf.Name = "TxtSwf"
        Me.TxtSwf.Size = New System.Drawing.Size(414, 20)
        Me.TxtSwf.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Catégorie"
        '
        'OptionWeb
        '
        Me.OptionWeb.AutoSize = True
        Me.OptionWeb.Location = New System.Drawing.Point(246, 298)
        Me.OptionWeb.Name = "OptionWeb"
        Me.OptionWeb.Size = New System.Drawing.Size(74, 17)
        Me.OptionWeb.TabIndex = 9
        Me.OptionWeb.Text = "Web Page"
        Me.OptionWeb.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Advanced"
        '
        'BtnTest
        '
        Me.BtnTest.Location = New System.Drawing.Point(56, 349)
        Me.BtnTest.Name = "BtnTest"
        Me.BtnTest.Size = New System.Drawing.Size(125, 25)
        Me.BtnTest.TabIndex = 11
        Me.BtnTest.Values.Text = "Test"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Titre Chaine"
        '
        'OptionDirect
        '
        Me.OptionDirect.AutoSize = True
        Me.OptionDirect.Location = New System.Drawing.Point(136, 298)
        Me.OptionDirect.Name = "OptionDirect"
        Me.OptionDirect.Size = New System.Drawing.Size(92, 17)
        Me.OptionDirect.TabIndex = 8
        Me.OptionDirect.Text = "Straight Link"
        Me.OptionDirect.UseVisualStyleBackColor = True
        '
        'LblUrl
        '
        Me.LblUrl.AutoSize = True
        Me.LblUrl.Location = New System.Drawing.Point(5, 91)
        Me.LblUrl.Name = "LblUrl"
        Me.LblUrl.Size = New System.Drawing.Size(35, 13)
        Me.LblUrl.TabIndex = 60
        Me.LblUrl.Text = "Url TV"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(10, 29)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(414, 20)
        Me.txtTitle.TabIndex = 0
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(5, 13)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(84, 13)
        Me.label1.TabIndex = 59
        Me.label1.Text = "Catégorie Chaine"
        '
        'BtnAddChannel
        '
        Me.BtnAddChannel.Location = New System.Drawing.Point(249, 349)
        Me.BtnAddChannel.Name = "BtnAddChannel"
        Me.BtnAddChannel.Size = New System.Drawing.Size(125, 25)
        Me.BtnAddChannel.TabIndex = 12
        Me.BtnAddChannel.Values.Text = "Ajouter la chaine"
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(10, 107)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(414, 20)
        Me.txtLink.TabIndex = 2
        '
        'txtCategorie
        '
        Me.txtCategorie.Location = New System.Drawing.Point(10, 68)
        Me.txtCategorie.Name = "txtCategorie"
        Me.txtCategorie.Size = New System.Drawing.Size(414, 20)
        Me.txtCategorie.TabIndex = 1
        '
        'TxtAdvanced
        '
        Me.TxtAdvanced.Location = New System.Drawing.Point(10, 263)
        Me.TxtAdvanced.Name = "TxtAdvanced"
        Me.TxtAdvanced.Size = New System.Drawing.Size(414, 20)
        Me.TxtAdvanced.TabIndex = 6
        '
        'TxtPlayPath
        '
        Me.TxtPlayPath.Location = New System.Drawing.Point(10, 146)
        Me.TxtPlayPath.Name = "TxtPlayPath"
        Me.TxtPlayPath.Size = New System.Drawing.Size(414, 20)
        Me.TxtPlayPath.TabIndex = 3
        '
        'TxtPageUrl
        '
        Me.TxtPageUrl.Location = New System.Drawing.Point(10, 185)
        Me.TxtPageUrl.Name = "TxtPageUrl"
        Me.TxtPageUrl.Size = New System.Drawing.Size(414, 20)
        Me.TxtPageUrl.TabIndex = 4
        '
        'TabEdit
        '
        Me.TabEdit.Controls.Add(Me.TreeView1)
        Me.TabEdit.Controls.Add(Me.BtnSave)
        Me.TabEdit.Controls.Add(Me.BtnLoad)
        Me.TabEdit.Controls.Add(Me.BtnRemove)
        Me.TabEdit.Location = New System.Drawing.Point(4, 22)
        Me.TabEdit.Name = "TabEdit"
        Me.TabEdit.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEdit.Size = New System.Drawing.Size(431, 395)
        Me.TabEdit.TabIndex = 2
        Me.TabEdit.Text = "Editer"
        Me.TabEdit.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(431, 329)
        Me.TreeView1.TabIndex = 1
        '
        'BtnSave
        '
        Me.BtnSave.Enabled = False
        Me.BtnSave.Location = New System.Drawing.Point(152, 349)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(125, 25)
        Me.BtnSave.TabIndex = 2
        Me.BtnSave.Values.Text = "Enregistrer"
        '
        'BtnLoad
        '
        Me.BtnLoad.Location = New System.Drawing.Point(7, 349)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(125, 25)
        Me.BtnLoad.TabIndex = 0
        Me.BtnLoad.Values.Text = "Charger"
        '
        'BtnRemove
        '
        Me.BtnRemove.Enabled = False
        Me.BtnRemove.Location = New System.Drawing.Point(300, 349)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(125, 25)
        Me.BtnRemove.TabIndex = 3
        Me.BtnRemove.Values.Text = "Supprimer"
        '
        'TabCreateFile
        '
        Me.TabCreateFile.Controls.Add(Me.BtnCreateFile)
        Me.TabCreateFile.Controls.Add(Me.Label11)
        Me.TabCreateFile.Controls.Add(Me.TxtConfirmPass)
        Me.TabCreateFile.Controls.Add(Me.Label9)
        Me.TabCreateFile.Controls.Add(Me.TxtListPassword)
        Me.TabCreateFile.Controls.Add(Me.Label8)
        Me.TabCreateFile.Controls.Add(Me.TxtLstChat)
        Me.TabCreateFile.Controls.Add(Me.Label7)
        Me.TabCreateFile.Controls.Add(Me.TxtLstName)
        Me.TabCreateFile.Location = New System.Drawing.Point(4, 22)
        Me.TabCreateFile.Name = "TabCreateFile"
        Me.TabCreateFile.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCreateFile.Size = New System.Drawing.Size(431, 395)
        Me.TabCreateFile.TabIndex = 3
        Me.TabCreateFile.Text = "Créer ma liste"
        Me.TabCreateFile.UseVisualStyleBackColor = True
        '
        'BtnCreateFile
        '
        Me.BtnCreateFile.Location = New System.Drawing.Point(133, 348)
        Me.BtnCreateFile.Name = "BtnCreateFile"
        Me.BtnCreateFile.Size = New System.Drawing.Size(165, 25)
        Me.BtnCreateFile.TabIndex = 4
        Me.BtnCreateFile.Values.Text = "Enregistrer"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "Confirmer le Mot "
        '
        'TxtConfirmPass
        '
        Me.TxtConfirmPass.Location = New System.Drawing.Point(10, 146)
        Me.TxtConfirmPass.Name = "TxtConfirmPass"
        Me.TxtConfirmPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.TxtConfirmPass.Size = New System.Drawing.Size(414, 20)
        Me.TxtConfirmPass.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "Mot de passe"
        '
        'TxtListPassword
        '
        Me.TxtListPassword.Location = New System.Drawing.Point(10, 107)
        Me.TxtListPassword.Name = "TxtListPassword"
        Me.TxtListPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.TxtListPassword.Size = New System.Drawing.Size(414, 20)
        Me.TxtListPassword.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Chat Message"
        '
        'TxtLstChat
        '
        Me.TxtLstChat.Location = New System.Drawing.Point(10, 68)
        Me.TxtLstChat.Name = "TxtLstChat"
        Me.TxtLstChat.Size = New System.Drawing.Size(414, 20)
        Me.TxtLstChat.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Nom Liste"
        '
        'TxtLstName
        '
        Me.TxtLstName.Location = New System.Drawing.Point(10, 29)
        Me.TxtLstName.Name = "TxtLstName"
        Me.TxtLstName.Size = New System.Drawing.Size(414, 20)
        Me.TxtLstName.TabIndex = 0
        '
        'frmCanalWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 421)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCanalWeb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editeur de chaines"
        Me.TabControl1.ResumeLayout(False)
        Me.TabListChannels.ResumeLayout(False)
        Me.TabListChannels.PerformLayout()
        Me.TabEdit.ResumeLayout(False)
        Me.TabCreateFile.ResumeLayout(False)
        Me.TabCreateFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabListChannels As System.Windows.Forms.TabPage
    Friend WithEvents TabEdit As System.Windows.Forms.TabPage
    Friend WithEvents TabCreateFile As System.Windows.Forms.TabPage
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OptionFlash As System.Windows.Forms.RadioButton
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents TxtSwf As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OptionWeb As System.Windows.Forms.RadioButton
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnTest As ComponentFactory.Krypton.Toolkit.KryptonButton
    Private WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OptionDirect As System.Windows.Forms.RadioButton
    Private WithEvents LblUrl As System.Windows.Forms.Label
    Private WithEvents txtTitle As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents BtnAddChannel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Private WithEvents txtLink As System.Windows.Forms.TextBox
    Private WithEvents txtCategorie As System.Windows.Forms.TextBox
    Private WithEvents TxtAdvanced As System.Windows.Forms.TextBox
    Private WithEvents TxtPlayPath As System.Windows.Forms.TextBox
    Private WithEvents TxtPageUrl As System.Windows.Forms.TextBox
    Friend WithEvents BtnRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents BtnSave As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents BtnLoad As ComponentFactory.Krypton.Toolkit.KryptonButton
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents TxtConfirmPass As System.Windows.Forms.TextBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents TxtListPassword As System.Windows.Forms.TextBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents TxtLstChat As System.Windows.Forms.TextBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents TxtLstName As System.Windows.Forms.TextBox
    Friend WithEvents BtnCreateFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OptionRTMP As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
