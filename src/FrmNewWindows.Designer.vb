<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewWindows
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BtnPin As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents PanelControls As System.Windows.Forms.Panel
    Friend WithEvents SoundTrack As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents PicMute As System.Windows.Forms.PictureBox
    Friend WithEvents PicFullScreen As System.Windows.Forms.PictureBox
    Friend WithEvents PicPlayPause As System.Windows.Forms.PictureBox
    Friend WithEvents ImgControls As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewWindows))
        Me.BtnPin = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny
        Me.PanelControls = New System.Windows.Forms.Panel
        Me.SoundTrack = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar
        Me.PicMute = New System.Windows.Forms.PictureBox
        Me.PicFullScreen = New System.Windows.Forms.PictureBox
        Me.PicPlayPause = New System.Windows.Forms.PictureBox
        Me.ImgControls = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelControls.SuspendLayout()
        CType(Me.PicMute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFullScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPlayPause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnPin
        '
        Me.BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
        Me.BtnPin.UniqueName = "BtnPin"
        '
        'PanelControls
        '
        Me.PanelControls.BackColor = System.Drawing.Color.White
        Me.PanelControls.Controls.Add(Me.SoundTrack)
        Me.PanelControls.Controls.Add(Me.PicMute)
        Me.PanelControls.Controls.Add(Me.PicFullScreen)
        Me.PanelControls.Controls.Add(Me.PicPlayPause)
        Me.PanelControls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControls.Location = New System.Drawing.Point(0, 324)
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(484, 37)
        Me.PanelControls.TabIndex = 1
        Me.PanelControls.Visible = False
        '
        'SoundTrack
        '
        Me.SoundTrack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SoundTrack.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.SoundTrack.DrawBackground = True
        Me.SoundTrack.LargeChange = 10
        Me.SoundTrack.Location = New System.Drawing.Point(49, 11)
        Me.SoundTrack.Maximum = 200
        Me.SoundTrack.Name = "SoundTrack"
        Me.SoundTrack.Size = New System.Drawing.Size(94, 15)
        Me.SoundTrack.StateNormal.Track.Color1 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color2 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color3 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color4 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color5 = System.Drawing.Color.Black
        Me.SoundTrack.TabIndex = 1
        Me.SoundTrack.TickStyle = System.Windows.Forms.TickStyle.None
        Me.SoundTrack.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        Me.SoundTrack.Value = 100
        '
        'PicMute
        '
        Me.PicMute.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicMute.Image = CType(resources.GetObject("PicMute.Image"), System.Drawing.Image)
        Me.PicMute.Location = New System.Drawing.Point(19, 7)
        Me.PicMute.Name = "PicMute"
        Me.PicMute.Size = New System.Drawing.Size(24, 24)
        Me.PicMute.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMute.TabIndex = 3
        Me.PicMute.TabStop = False
        '
        'PicFullScreen
        '
        Me.PicFullScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicFullScreen.Image = CType(resources.GetObject("PicFullScreen.Image"), System.Drawing.Image)
        Me.PicFullScreen.Location = New System.Drawing.Point(442, 7)
        Me.PicFullScreen.Name = "PicFullScreen"
        Me.PicFullScreen.Size = New System.Drawing.Size(24, 24)
        Me.PicFullScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFullScreen.TabIndex = 2
        Me.PicFullScreen.TabStop = False
        '
        'PicPlayPause
        '
        Me.PicPlayPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.PicPlayPause.Image = CType(resources.GetObject("PicPlayPause.Image"), System.Drawing.Image)
        Me.PicPlayPause.Location = New System.Drawing.Point(230, 7)
        Me.PicPlayPause.Name = "PicPlayPause"
        Me.PicPlayPause.Size = New System.Drawing.Size(24, 24)
        Me.PicPlayPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPlayPause.TabIndex = 1
        Me.PicPlayPause.TabStop = False
        '
        'ImgControls
        '
        Me.ImgControls.ImageStream = CType(resources.GetObject("ImgControls.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgControls.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgControls.Images.SetKeyName(0, "Mute_Stumm_muet.png")
        Me.ImgControls.Images.SetKeyName(1, "Play_en marcha_diffusion_Uberweisung.png")
        Me.ImgControls.Images.SetKeyName(2, "Pause.png")
        Me.ImgControls.Images.SetKeyName(3, "Volume.png")
        Me.ImgControls.Images.SetKeyName(4, "Mini_Screen.png")
        Me.ImgControls.Images.SetKeyName(5, "Full_screen_pantalla_completa.png")
        '
        'FrmNewWindows
        '
        Me.AllowButtonSpecToolTips = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BtnPin})
        Me.ClientSize = New System.Drawing.Size(484, 361)
        Me.Controls.Add(Me.PanelControls)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 400)
        Me.Name = "FrmPlayerVLC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TV DALLEVIK PC"
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.PicMute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFullScreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPlayPause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
