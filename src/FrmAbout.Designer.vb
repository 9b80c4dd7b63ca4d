<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbout
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbout))
        Me.BtnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LlblSmart = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.Llblefham = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.PicRenlanixFace = New System.Windows.Forms.PictureBox()
        Me.PicRenlanixTwitter = New System.Windows.Forms.PictureBox()
        Me.PicRenlanixGoogle = New System.Windows.Forms.PictureBox()
        Me.PicRenlanixYT = New System.Windows.Forms.PictureBox()
        Me.PicSmartGoogle = New System.Windows.Forms.PictureBox()
        Me.PicSmartTwitter = New System.Windows.Forms.PictureBox()
        Me.PicSmartFace = New System.Windows.Forms.PictureBox()
        Me.LlblComm = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.LlblContact = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.LlbTicket = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicRenlanixFace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRenlanixTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRenlanixGoogle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRenlanixYT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSmartGoogle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSmartTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSmartFace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(467, 8)
        Me.BtnOK.Name = StringTable.aqd(1592)
        Me.BtnOK.Size = New System.Drawing.Size(80, 25)
        Me.BtnOK.TabIndex = 15
        Me.BtnOK.Values.Text = StringTable.aqd(1606)
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Image = CType(resources.GetObject(StringTable.aqd(1616)), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(15, 0)
        Me.PicLogo.Name = StringTable.aqd(1646)
        Me.PicLogo.Size = New System.Drawing.Size(181, 282)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabIndex = 14
        Me.PicLogo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(StringTable.aqd(1664), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(225, 66)
        Me.Label1.Name = StringTable.aqd(1684)
        Me.Label1.Size = New System.Drawing.Size(98, 17)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = StringTable.aqd(1700)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(StringTable.aqd(1664), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(225, 103)
        Me.Label2.Name = StringTable.aqd(1734)
        Me.Label2.Size = New System.Drawing.Size(317, 85)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = resources.GetString(StringTable.aqd(1750))
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.LlblContact)
        Me.Panel1.Controls.Add(Me.LlbTicket)
        Me.Panel1.Controls.Add(Me.LlblComm)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 281)
        Me.Panel1.Name = StringTable.aqd(1776)
        Me.Panel1.Size = New System.Drawing.Size(559, 41)
        Me.Panel1.TabIndex = 21
        '
        'LlblSmart
        '
        Me.LlblSmart.Location = New System.Drawing.Point(227, 239)
        Me.LlblSmart.Name = StringTable.aqd(2066)
        Me.LlblSmart.Size = New System.Drawing.Size(79, 21)
        Me.LlblSmart.StateCommon.ShortText.Font = New System.Drawing.Font(StringTable.aqd(1664), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LlblSmart.TabIndex = 25
        Me.LlblSmart.Tag = ""
        Me.ToolTip1.SetToolTip(Me.LlblSmart, StringTable.aqd(2088))
        Me.LlblSmart.Values.Text = StringTable.aqd(2136)
        '
        'Llblefham
        '
        Me.Llblefham.Location = New System.Drawing.Point(228, 207)
        Me.Llblefham.Name = StringTable.aqd(2166)
        Me.Llblefham.Size = New System.Drawing.Size(95, 21)
        Me.Llblefham.StateCommon.ShortText.Font = New System.Drawing.Font(StringTable.aqd(1664), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Llblefham.TabIndex = 27
        Me.Llblefham.Tag = ""
        Me.ToolTip1.SetToolTip(Me.Llblefham, StringTable.aqd(2188))
        Me.Llblefham.Values.Text = StringTable.aqd(2238)
        '
        'PicRenlanixFace
        '
        Me.PicRenlanixFace.BackColor = System.Drawing.Color.Transparent
        Me.PicRenlanixFace.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRenlanixFace.Image = CType(resources.GetObject(StringTable.aqd(2270)), System.Drawing.Image)
        Me.PicRenlanixFace.Location = New System.Drawing.Point(329, 207)
        Me.PicRenlanixFace.Name = StringTable.aqd(2310)
        Me.PicRenlanixFace.Size = New System.Drawing.Size(16, 16)
        Me.PicRenlanixFace.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRenlanixFace.TabIndex = 28
        Me.PicRenlanixFace.TabStop = False
        Me.PicRenlanixFace.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicRenlanixFace, StringTable.aqd(2338))
        '
        'PicRenlanixTwitter
        '
        Me.PicRenlanixTwitter.BackColor = System.Drawing.Color.Transparent
        Me.PicRenlanixTwitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRenlanixTwitter.Image = CType(resources.GetObject(StringTable.aqd(2358)), System.Drawing.Image)
        Me.PicRenlanixTwitter.Location = New System.Drawing.Point(351, 207)
        Me.PicRenlanixTwitter.Name = StringTable.aqd(2404)
        Me.PicRenlanixTwitter.Size = New System.Drawing.Size(16, 16)
        Me.PicRenlanixTwitter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRenlanixTwitter.TabIndex = 29
        Me.PicRenlanixTwitter.TabStop = False
        Me.PicRenlanixTwitter.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicRenlanixTwitter, StringTable.aqd(2438))
        '
        'PicRenlanixGoogle
        '
        Me.PicRenlanixGoogle.BackColor = System.Drawing.Color.Transparent
        Me.PicRenlanixGoogle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRenlanixGoogle.Image = CType(resources.GetObject(StringTable.aqd(2456)), System.Drawing.Image)
        Me.PicRenlanixGoogle.Location = New System.Drawing.Point(373, 207)
        Me.PicRenlanixGoogle.Name = StringTable.aqd(2500)
        Me.PicRenlanixGoogle.Size = New System.Drawing.Size(16, 16)
        Me.PicRenlanixGoogle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRenlanixGoogle.TabIndex = 30
        Me.PicRenlanixGoogle.TabStop = False
        Me.PicRenlanixGoogle.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicRenlanixGoogle, StringTable.aqd(2532))
        '
        'PicRenlanixYT
        '
        Me.PicRenlanixYT.BackColor = System.Drawing.Color.Transparent
        Me.PicRenlanixYT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRenlanixYT.Image = CType(resources.GetObject(StringTable.aqd(2552)), System.Drawing.Image)
        Me.PicRenlanixYT.Location = New System.Drawing.Point(396, 207)
        Me.PicRenlanixYT.Name = StringTable.aqd(2588)
        Me.PicRenlanixYT.Size = New System.Drawing.Size(16, 16)
        Me.PicRenlanixYT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRenlanixYT.TabIndex = 35
        Me.PicRenlanixYT.TabStop = False
        Me.PicRenlanixYT.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicRenlanixYT, StringTable.aqd(2612))
        '
        'PicSmartGoogle
        '
        Me.PicSmartGoogle.BackColor = System.Drawing.Color.Transparent
        Me.PicSmartGoogle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSmartGoogle.Image = CType(resources.GetObject(StringTable.aqd(2630)), System.Drawing.Image)
        Me.PicSmartGoogle.Location = New System.Drawing.Point(373, 239)
        Me.PicSmartGoogle.Name = StringTable.aqd(2674)
        Me.PicSmartGoogle.Size = New System.Drawing.Size(16, 16)
        Me.PicSmartGoogle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSmartGoogle.TabIndex = 34
        Me.PicSmartGoogle.TabStop = False
        Me.PicSmartGoogle.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicSmartGoogle, StringTable.aqd(2532))
        '
        'PicSmartTwitter
        '
        Me.PicSmartTwitter.BackColor = System.Drawing.Color.Transparent
        Me.PicSmartTwitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSmartTwitter.Image = CType(resources.GetObject(StringTable.aqd(2706)), System.Drawing.Image)
        Me.PicSmartTwitter.Location = New System.Drawing.Point(351, 239)
        Me.PicSmartTwitter.Name = StringTable.aqd(2752)
        Me.PicSmartTwitter.Size = New System.Drawing.Size(16, 16)
        Me.PicSmartTwitter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSmartTwitter.TabIndex = 33
        Me.PicSmartTwitter.TabStop = False
        Me.PicSmartTwitter.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicSmartTwitter, StringTable.aqd(2438))
        '
        'PicSmartFace
        '
        Me.PicSmartFace.BackColor = System.Drawing.Color.Transparent
        Me.PicSmartFace.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSmartFace.Image = CType(resources.GetObject(StringTable.aqd(2786)), System.Drawing.Image)
        Me.PicSmartFace.Location = New System.Drawing.Point(329, 239)
        Me.PicSmartFace.Name = StringTable.aqd(2826)
        Me.PicSmartFace.Size = New System.Drawing.Size(16, 16)
        Me.PicSmartFace.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSmartFace.TabIndex = 32
        Me.PicSmartFace.TabStop = False
        Me.PicSmartFace.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PicSmartFace, StringTable.aqd(2338))
        '
        'LlblComm
        '
        Me.LlblComm.Location = New System.Drawing.Point(28, 11)
        Me.LlblComm.Name = StringTable.aqd(1984)
        Me.LlblComm.Size = New System.Drawing.Size(68, 21)
        Me.LlblComm.StateCommon.ShortText.Font = New System.Drawing.Font(StringTable.aqd(1664), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LlblComm.TabIndex = 26
        Me.LlblComm.Tag = ""
        Me.ToolTip1.SetToolTip(Me.LlblComm, StringTable.aqd(2004))
        Me.LlblComm.Values.Text = StringTable.aqd(2044)
        '
        'LlblContact
        '
        Me.LlblContact.Location = New System.Drawing.Point(346, 11)
        Me.LlblContact.Name = StringTable.aqd(1792)
        Me.LlblContact.Size = New System.Drawing.Size(66, 21)
        Me.LlblContact.StateCommon.ShortText.Font = New System.Drawing.Font(StringTable.aqd(1664), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LlblContact.TabIndex = 28
        Me.LlblContact.Tag = ""
        Me.ToolTip1.SetToolTip(Me.LlblContact, StringTable.aqd(1818))
        Me.LlblContact.Values.Text = StringTable.aqd(1844)
        '
        'LlbTicket
        '
        Me.LlbTicket.Location = New System.Drawing.Point(166, 11)
        Me.LlbTicket.Name = StringTable.aqd(1868)
        Me.LlbTicket.Size = New System.Drawing.Size(110, 21)
        Me.LlbTicket.StateCommon.ShortText.Font = New System.Drawing.Font(StringTable.aqd(1664), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LlbTicket.TabIndex = 27
        Me.LlbTicket.Tag = ""
        Me.ToolTip1.SetToolTip(Me.LlbTicket, StringTable.aqd(1890))
        Me.LlbTicket.Values.Text = StringTable.aqd(1942)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font(StringTable.aqd(1664), 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(208, 12)
        Me.Label4.Name = StringTable.aqd(2854)
        Me.Label4.Size = New System.Drawing.Size(176, 50)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = StringTable.aqd(2870)
        '
        'FrmAbout
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(559, 322)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PicRenlanixYT)
        Me.Controls.Add(Me.PicSmartGoogle)
        Me.Controls.Add(Me.PicSmartTwitter)
        Me.Controls.Add(Me.PicSmartFace)
        Me.Controls.Add(Me.PicRenlanixGoogle)
        Me.Controls.Add(Me.PicRenlanixTwitter)
        Me.Controls.Add(Me.PicRenlanixFace)
        Me.Controls.Add(Me.Llblefham)
        Me.Controls.Add(Me.LlblSmart)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(StringTable.aqd(2890)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.aqd(2914)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.aqd(2934)
        Me.TextExtra = ""
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicRenlanixFace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRenlanixTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRenlanixGoogle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRenlanixYT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSmartGoogle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSmartTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSmartFace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LlblSmart As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents Llblefham As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents PicRenlanixFace As System.Windows.Forms.PictureBox
    Friend WithEvents PicRenlanixTwitter As System.Windows.Forms.PictureBox
    Friend WithEvents PicRenlanixGoogle As System.Windows.Forms.PictureBox
    Friend WithEvents PicRenlanixYT As System.Windows.Forms.PictureBox
    Friend WithEvents PicSmartGoogle As System.Windows.Forms.PictureBox
    Friend WithEvents PicSmartTwitter As System.Windows.Forms.PictureBox
    Friend WithEvents PicSmartFace As System.Windows.Forms.PictureBox
    Friend WithEvents LlblComm As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents LlblContact As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents LlbTicket As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
