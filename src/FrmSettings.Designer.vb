<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupLang = New System.Windows.Forms.GroupBox()
        Me.ComboLang = New System.Windows.Forms.ComboBox()
        Me.LblLang = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkLoadChannels = New System.Windows.Forms.CheckBox()
        Me.ChkSysTry = New System.Windows.Forms.CheckBox()
        Me.ChkLoadChat = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioCcolor = New System.Windows.Forms.RadioButton()
        Me.RadioBlue = New System.Windows.Forms.RadioButton()
        Me.RadioSilver = New System.Windows.Forms.RadioButton()
        Me.RadioBlack = New System.Windows.Forms.RadioButton()
        Me.RadioDefualt = New System.Windows.Forms.RadioButton()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupLang.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(427, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupLang
        '
        Me.GroupLang.Controls.Add(Me.ComboLang)
        Me.GroupLang.Controls.Add(Me.LblLang)
        Me.GroupLang.Controls.Add(Me.GroupBox1)
        Me.GroupLang.Controls.Add(Me.GroupBox2)
        Me.GroupLang.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupLang.Location = New System.Drawing.Point(0, 96)
        Me.GroupLang.Name = "GroupLang"
        Me.GroupLang.Size = New System.Drawing.Size(427, 233)
        Me.GroupLang.TabIndex = 1
        Me.GroupLang.TabStop = False
        '
        'ComboLang
        '
        Me.ComboLang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboLang.BackColor = System.Drawing.Color.White
        Me.ComboLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLang.FormattingEnabled = True
        Me.ComboLang.Location = New System.Drawing.Point(55, 31)
        Me.ComboLang.Name = "ComboLang"
        Me.ComboLang.Size = New System.Drawing.Size(329, 21)
        Me.ComboLang.TabIndex = 1
        '
        'LblLang
        '
        Me.LblLang.AutoSize = True
        Me.LblLang.Location = New System.Drawing.Point(43, 15)
        Me.LblLang.Name = "LblLang"
        Me.LblLang.Size = New System.Drawing.Size(108, 13)
        Me.LblLang.TabIndex = 0
        Me.LblLang.Text = "اختر اللغه Language"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkLoadChannels)
        Me.GroupBox1.Controls.Add(Me.ChkSysTry)
        Me.GroupBox1.Controls.Add(Me.ChkLoadChat)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 156)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "الاعدادات العامة"
        '
        'ChkLoadChannels
        '
        Me.ChkLoadChannels.AutoSize = True
        Me.ChkLoadChannels.Checked = True
        Me.ChkLoadChannels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLoadChannels.Location = New System.Drawing.Point(10, 26)
        Me.ChkLoadChannels.Name = "ChkLoadChannels"
        Me.ChkLoadChannels.Size = New System.Drawing.Size(147, 17)
        Me.ChkLoadChannels.TabIndex = 2
        Me.ChkLoadChannels.Text = "تحميل قائمة القنوات"
        Me.ChkLoadChannels.UseVisualStyleBackColor = True
        '
        'ChkSysTry
        '
        Me.ChkSysTry.AutoSize = True
        Me.ChkSysTry.Checked = True
        Me.ChkSysTry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSysTry.Location = New System.Drawing.Point(10, 72)
        Me.ChkSysTry.Name = "ChkSysTry"
        Me.ChkSysTry.Size = New System.Drawing.Size(112, 17)
        Me.ChkSysTry.TabIndex = 5
        Me.ChkSysTry.Text = "صيني المربع هذا"
        Me.ChkSysTry.UseVisualStyleBackColor = True
        '
        'ChkLoadChat
        '
        Me.ChkLoadChat.AutoSize = True
        Me.ChkLoadChat.Location = New System.Drawing.Point(10, 49)
        Me.ChkLoadChat.Name = "ChkLoadChat"
        Me.ChkLoadChat.Size = New System.Drawing.Size(126, 17)
        Me.ChkLoadChat.TabIndex = 3
        Me.ChkLoadChat.Text = "تحميل شاشة الدردشة"
        Me.ChkLoadChat.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioCcolor)
        Me.GroupBox2.Controls.Add(Me.RadioBlue)
        Me.GroupBox2.Controls.Add(Me.RadioSilver)
        Me.GroupBox2.Controls.Add(Me.RadioBlack)
        Me.GroupBox2.Controls.Add(Me.RadioDefualt)
        Me.GroupBox2.Location = New System.Drawing.Point(253, 67)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 156)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Color"
        '
        'RadioCcolor
        '
        Me.RadioCcolor.AutoSize = True
        Me.RadioCcolor.Location = New System.Drawing.Point(10, 118)
        Me.RadioCcolor.Name = "RadioCcolor"
        Me.RadioCcolor.Size = New System.Drawing.Size(89, 17)
        Me.RadioCcolor.TabIndex = 12
        Me.RadioCcolor.TabStop = True
        Me.RadioCcolor.Text = "Choose Color"
        Me.RadioCcolor.UseVisualStyleBackColor = True
        '
        'RadioBlue
        '
        Me.RadioBlue.AutoSize = True
        Me.RadioBlue.Location = New System.Drawing.Point(10, 95)
        Me.RadioBlue.Name = "RadioBlue"
        Me.RadioBlue.Size = New System.Drawing.Size(45, 17)
        Me.RadioBlue.TabIndex = 11
        Me.RadioBlue.TabStop = True
        Me.RadioBlue.Text = "أزرق"
        Me.RadioBlue.UseVisualStyleBackColor = True
        '
        'RadioSilver
        '
        Me.RadioSilver.AutoSize = True
        Me.RadioSilver.Location = New System.Drawing.Point(10, 72)
        Me.RadioSilver.Name = "RadioSilver"
        Me.RadioSilver.Size = New System.Drawing.Size(51, 17)
        Me.RadioSilver.TabIndex = 10
        Me.RadioSilver.TabStop = True
        Me.RadioSilver.Text = "فضي"
        Me.RadioSilver.UseVisualStyleBackColor = True
        '
        'RadioBlack
        '
        Me.RadioBlack.AutoSize = True
        Me.RadioBlack.Location = New System.Drawing.Point(10, 49)
        Me.RadioBlack.Name = "RadioBlack"
        Me.RadioBlack.Size = New System.Drawing.Size(49, 17)
        Me.RadioBlack.TabIndex = 9
        Me.RadioBlack.TabStop = True
        Me.RadioBlack.Text = "أسود"
        Me.RadioBlack.UseVisualStyleBackColor = True
        '
        'RadioDefualt
        '
        Me.RadioDefualt.AutoSize = True
        Me.RadioDefualt.Checked = True
        Me.RadioDefualt.Location = New System.Drawing.Point(10, 26)
        Me.RadioDefualt.Name = "RadioDefualt"
        Me.RadioDefualt.Size = New System.Drawing.Size(60, 17)
        Me.RadioDefualt.TabIndex = 8
        Me.RadioDefualt.TabStop = True
        Me.RadioDefualt.Text = "افتراضي"
        Me.RadioDefualt.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(70, 339)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(75, 23)
        Me.BtnSave.TabIndex = 12
        Me.BtnSave.Text = "تطبيق Apply"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(281, 339)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 23)
        Me.BtnClose.TabIndex = 13
        Me.BtnClose.Text = "اغلاق Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'FrmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(427, 375)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.GroupLang)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Forms"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "الاعدادات Settings"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupLang.ResumeLayout(False)
        Me.GroupLang.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupLang As System.Windows.Forms.GroupBox
    Friend WithEvents ComboLang As System.Windows.Forms.ComboBox
    Friend WithEvents LblLang As System.Windows.Forms.Label
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ChkLoadChat As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLoadChannels As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSysTry As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioCcolor As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBlue As System.Windows.Forms.RadioButton
    Friend WithEvents RadioSilver As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBlack As System.Windows.Forms.RadioButton
    Friend WithEvents RadioDefualt As System.Windows.Forms.RadioButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
