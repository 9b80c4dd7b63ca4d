<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChat
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChat))
        Me.BtnPin = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGlobalChat = New System.Windows.Forms.TabPage()
        Me.WebChat = New Gecko.GeckoWebBrowser()
        Me.TabListChat = New System.Windows.Forms.TabPage()
        Me.WebLstChat = New Gecko.GeckoWebBrowser()
        Me.TabControl1.SuspendLayout()
        Me.TabGlobalChat.SuspendLayout()
        Me.TabListChat.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnPin
        '
        Me.BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
        Me.BtnPin.UniqueName = "00000000000000000000000000000000"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabGlobalChat)
        Me.TabControl1.Controls.Add(Me.TabListChat)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(484, 361)
        Me.TabControl1.TabIndex = 1
        '
        'TabGlobalChat
        '
        Me.TabGlobalChat.Controls.Add(Me.WebChat)
        Me.TabGlobalChat.Location = New System.Drawing.Point(4, 22)
        Me.TabGlobalChat.Name = "TabGlobalChat"
        Me.TabGlobalChat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGlobalChat.Size = New System.Drawing.Size(476, 335)
        Me.TabGlobalChat.TabIndex = 0
        Me.TabGlobalChat.Text = "Global chat"
        Me.TabGlobalChat.UseVisualStyleBackColor = True
        '
        'WebChat
        '
        Me.WebChat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebChat.Location = New System.Drawing.Point(3, 3)
        Me.WebChat.Name = "WebChat"
        Me.WebChat.NoDefaultContextMenu = True
        Me.WebChat.Size = New System.Drawing.Size(470, 329)
        Me.WebChat.TabIndex = 1
        Me.WebChat.UseHttpActivityObserver = False
        '
        'TabListChat
        '
        Me.TabListChat.Controls.Add(Me.WebLstChat)
        Me.TabListChat.Location = New System.Drawing.Point(4, 22)
        Me.TabListChat.Name = "TabListChat"
        Me.TabListChat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabListChat.Size = New System.Drawing.Size(476, 335)
        Me.TabListChat.TabIndex = 1
        Me.TabListChat.Text = "Chat list"
        Me.TabListChat.UseVisualStyleBackColor = True
        '
        'WebLstChat
        '
        Me.WebLstChat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebLstChat.Location = New System.Drawing.Point(3, 3)
        Me.WebLstChat.Name = "WebLstChat"
        Me.WebLstChat.NoDefaultContextMenu = True
        Me.WebLstChat.Size = New System.Drawing.Size(470, 329)
        Me.WebLstChat.TabIndex = 2
        Me.WebLstChat.UseHttpActivityObserver = False
        '
        'FrmChat
        '
        Me.AllowButtonSpecToolTips = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BtnPin})
        Me.ClientSize = New System.Drawing.Size(484, 361)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "ChatForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chat"
        Me.TabControl1.ResumeLayout(False)
        Me.TabGlobalChat.ResumeLayout(False)
        Me.TabListChat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnPin As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabGlobalChat As System.Windows.Forms.TabPage
    Friend WithEvents TabListChat As System.Windows.Forms.TabPage
    Friend WithEvents WebChat As Gecko.GeckoWebBrowser
    Friend WithEvents WebLstChat As Gecko.GeckoWebBrowser
End Class
