' Stand-in for the Krypton Toolkit (ComponentFactory.Krypton.Toolkit), which no registry here
' serves. It holds only the types and members the program calls, drawn with plain Windows Forms:
' header groups with their headings and ButtonSpec buttons, a split container, lists, a combo, a
' text box, a track bar, buttons and link labels, and four palettes that set what is painted.
Namespace ComponentFactory.Krypton.Toolkit

    Public Enum PaletteMode
        [Global]
        ProfessionalSystem
        ProfessionalOffice2003
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
        Custom
    End Enum

    Public Enum PaletteModeManager
        ProfessionalSystem
        ProfessionalOffice2003
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
        Custom
    End Enum

    Public Enum PaletteButtonSpecStyle
        Generic
        Close
        Context
        [Next]
        Previous
        ArrowLeft
        ArrowRight
        ArrowUp
        ArrowDown
        DropDown
        PinVertical
        PinHorizontal
        WorkspaceMaximize
        WorkspaceRestore
    End Enum

    Public Enum ButtonEnabled
        Container
        [True]
        [False]
    End Enum

    Public Enum ButtonCheckState
        NotCheckButton
        Unchecked
        Checked
    End Enum

    Public Enum ButtonStyle
        Standalone
        Alternate
        LowProfile
        ListItem
        Cluster
    End Enum

    Public Enum SeparatorStyle
        LowProfile
        HighProfile
        HighInternalProfile
    End Enum

    Public Enum PaletteTrackBarSize
        Small
        Medium
        Large
    End Enum

    <Flags>
    Public Enum PaletteDrawBorders
        Inherit = -1
        None = 0
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
        All = 15
    End Enum

    Public Enum PaletteBackStyle
        PanelClient
        PanelAlternate
        ControlClient
    End Enum

    Public Enum VisualOrientation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum PaletteRelativeEdgeAlign
        Inherit
        Near
        Far
    End Enum

    Public Enum HeaderStyle
        Primary
        Secondary
    End Enum

    ''' <summary>The colours one palette paints with: surfaces, headers and text.</summary>
    Friend Class PaletteSet
        Friend Back, Header, Text As Color

        Friend Shared Function ForMode(mode As PaletteMode) As PaletteSet
            If mode = PaletteMode.Global Then mode = CType(KryptonManager.CurrentGlobalMode + 1, PaletteMode)
            ' Each palette is reduced to three flat colours here. The 2007 and 2010 themes of one
            ' colour look the same, and ProfessionalSystem, ProfessionalOffice2003 and Custom all
            ' fall back to system colours. Krypton renders each palette with its own gradients,
            ' borders and states.
            Select Case mode
                Case PaletteMode.Office2007Black, PaletteMode.Office2010Black
                    Return New PaletteSet With {.Back = Color.FromArgb(83, 83, 83), .Header = Color.FromArgb(45, 45, 45), .Text = Color.White}
                Case PaletteMode.Office2007Silver, PaletteMode.Office2010Silver
                    Return New PaletteSet With {.Back = Color.FromArgb(221, 224, 230), .Header = Color.FromArgb(176, 182, 196), .Text = Color.Black}
                Case PaletteMode.Office2007Blue, PaletteMode.Office2010Blue
                    Return New PaletteSet With {.Back = Color.FromArgb(207, 221, 238), .Header = Color.FromArgb(161, 189, 226), .Text = Color.Black}
                Case Else
                    Return New PaletteSet With {.Back = SystemColors.Control, .Header = SystemColors.ControlLight, .Text = SystemColors.ControlText}
            End Select
        End Function

        ''' <summary>The palette of the Krypton form that holds the control, else the global one.</summary>
        Friend Shared Function [Of](c As Control) As PaletteSet
            Dim form As KryptonForm = TryCast(If(c Is Nothing, Nothing, c.FindForm()), KryptonForm)
            Return ForMode(If(form Is Nothing, PaletteMode.Global, form.PaletteMode))
        End Function

        Friend Shared Function Pick(value As Color, fallback As Color) As Color
            Return If(value.IsEmpty, fallback, value)
        End Function

        ''' <summary>One item of a list or combo box, on its back colour.</summary>
        Friend Shared Sub DrawItem(e As DrawItemEventArgs, text As String, font As Font, back As Color, fore As Color)
            Using brush As New SolidBrush(back)
                e.Graphics.FillRectangle(brush, e.Bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, text, font, e.Bounds, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class

    ''' <summary>One set of overriding colours; Color.Empty leaves the palette's colour.</summary>
    Public Class PaletteColors
        Private ReadOnly _changed As Action
        Private _color1, _color2, _color3, _color4, _color5 As Color
        Private _drawBorders As PaletteDrawBorders = PaletteDrawBorders.Inherit
        Private _font As Font

        Friend Sub New(changed As Action)
            _changed = changed
        End Sub

        Private Sub Store(Of T)(ByRef field As T, value As T)
            field = value
            _changed()
        End Sub

        Public Property Color1 As Color
            Get
                Return _color1
            End Get
            Set(value As Color)
                Store(_color1, value)
            End Set
        End Property
        Public Property Color2 As Color
            Get
                Return _color2
            End Get
            Set(value As Color)
                Store(_color2, value)
            End Set
        End Property
        Public Property Color3 As Color
            Get
                Return _color3
            End Get
            Set(value As Color)
                Store(_color3, value)
            End Set
        End Property
        Public Property Color4 As Color
            Get
                Return _color4
            End Get
            Set(value As Color)
                Store(_color4, value)
            End Set
        End Property
        Public Property Color5 As Color
            Get
                Return _color5
            End Get
            Set(value As Color)
                Store(_color5, value)
            End Set
        End Property
        Public Property DrawBorders As PaletteDrawBorders
            Get
                Return _drawBorders
            End Get
            Set(value As PaletteDrawBorders)
                Store(_drawBorders, value)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                Store(_font, value)
            End Set
        End Property
    End Class

    ''' <summary>A state's colours; the nested states are made when first asked for.</summary>
    Public Class PaletteState
        Private ReadOnly _changed As Action
        Private ReadOnly _colors As New Dictionary(Of String, PaletteColors)
        Private ReadOnly _states As New Dictionary(Of String, PaletteState)

        Friend Sub New(changed As Action)
            _changed = Sub()
                           If changed IsNot Nothing Then changed()
                       End Sub
        End Sub

        Private Function Colors(name As String) As PaletteColors
            If Not _colors.ContainsKey(name) Then _colors(name) = New PaletteColors(_changed)
            Return _colors(name)
        End Function

        Private Function State(name As String) As PaletteState
            If Not _states.ContainsKey(name) Then _states(name) = New PaletteState(_changed)
            Return _states(name)
        End Function

        Public ReadOnly Property Back As PaletteColors
            Get
                Return Colors("Back")
            End Get
        End Property
        Public ReadOnly Property Border As PaletteColors
            Get
                Return Colors("Border")
            End Get
        End Property
        Public ReadOnly Property Track As PaletteColors
            Get
                Return Colors("Track")
            End Get
        End Property
        Public ReadOnly Property ShortText As PaletteColors
            Get
                Return Colors("ShortText")
            End Get
        End Property
        Public ReadOnly Property LongText As PaletteColors
            Get
                Return Colors("LongText")
            End Get
        End Property
        Public ReadOnly Property Content As PaletteState
            Get
                Return State("Content")
            End Get
        End Property
        Public ReadOnly Property Header As PaletteState
            Get
                Return State("Header")
            End Get
        End Property
        Public ReadOnly Property HeaderPrimary As PaletteState
            Get
                Return State("HeaderPrimary")
            End Get
        End Property
        Public ReadOnly Property Separator As PaletteState
            Get
                Return State("Separator")
            End Get
        End Property
        Public ReadOnly Property Item As PaletteState
            Get
                Return State("Item")
            End Get
        End Property
    End Class

    Public Class KryptonManager
        Inherits Component

        Friend Shared CurrentGlobalMode As PaletteModeManager = PaletteModeManager.ProfessionalSystem

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property GlobalPaletteMode As PaletteModeManager
            Get
                Return CurrentGlobalMode
            End Get
            Set(value As PaletteModeManager)
                ' Only the shared value changes, and nothing already on screen is repainted until
                ' it applies its palette again. In Krypton, changing the global palette mode
                ' updates the open Krypton controls.
                CurrentGlobalMode = value
            End Set
        End Property
    End Class

#Region "Button specs"

    Public Class ButtonImageStates
        Private ReadOnly _owner As ButtonSpec

        Friend Sub New(owner As ButtonSpec)
            _owner = owner
        End Sub

        Private _imageCheckedNormal As Image
        Public Property ImageCheckedNormal As Image
            Get
                Return _imageCheckedNormal
            End Get
            Set(value As Image)
                _imageCheckedNormal = value
                _owner.OnChanged()
            End Set
        End Property
    End Class

    ''' <summary>A button shown on a header or caption. A check button flips its state when clicked.</summary>
    Public MustInherit Class ButtonSpec
        Inherits Component

        Public Event Click As EventHandler
        Friend Event Changed As EventHandler

        Private _type As PaletteButtonSpecStyle = PaletteButtonSpecStyle.Generic
        Private _enabled As ButtonEnabled = ButtonEnabled.Container
        Private _checked As ButtonCheckState = ButtonCheckState.NotCheckButton
        Private _visible As Boolean = True
        Private _edge As PaletteRelativeEdgeAlign = PaletteRelativeEdgeAlign.Inherit
        Private _image As Image

        Public ReadOnly Property ImageStates As ButtonImageStates
        Public Property ColorMap As Color
        Public Property UniqueName As String

        Protected Sub New()
            ImageStates = New ButtonImageStates(Me)
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Property Type As PaletteButtonSpecStyle
            Get
                Return _type
            End Get
            Set(value As PaletteButtonSpecStyle)
                _type = value
                OnChanged()
            End Set
        End Property
        Public Property Enabled As ButtonEnabled
            Get
                Return _enabled
            End Get
            Set(value As ButtonEnabled)
                _enabled = value
                OnChanged()
            End Set
        End Property
        Public Property Checked As ButtonCheckState
            Get
                Return _checked
            End Get
            Set(value As ButtonCheckState)
                _checked = value
                OnChanged()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                OnChanged()
            End Set
        End Property
        Public Property Edge As PaletteRelativeEdgeAlign
            Get
                Return _edge
            End Get
            Set(value As PaletteRelativeEdgeAlign)
                _edge = value
                OnChanged()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                OnChanged()
            End Set
        End Property

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>What a user's click does: nothing when disabled, else flip a check button and raise Click.</summary>
        Friend Sub UserClick()
            If _enabled = ButtonEnabled.False Then Return
            If _checked = ButtonCheckState.Checked Then
                Checked = ButtonCheckState.Unchecked
            ElseIf _checked = ButtonCheckState.Unchecked Then
                Checked = ButtonCheckState.Checked
            End If
            PerformClick()
        End Sub
    End Class

    Public Class ButtonSpecAny
        Inherits ButtonSpec
    End Class

    Public Class ButtonSpecHeaderGroup
        Inherits ButtonSpec
    End Class

    Public Class ButtonSpecCollection(Of T As ButtonSpec)
        Inherits ObjectModel.Collection(Of T)

        Friend Event Changed As EventHandler

        Public Sub AddRange(specs As T())
            For Each spec As T In specs
                Add(spec)
            Next
        End Sub

        Private Sub OnSpecChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf OnSpecChanged
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me(index).Changed, AddressOf OnSpecChanged
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Draws one ButtonSpec: its image, or the glyph of its Type.</summary>
    Friend Class ButtonSpecView
        Inherits Control

        Friend ReadOnly Spec As ButtonSpec

        Friend Sub New(spec As ButtonSpec)
            Me.Spec = spec
            Size = New Size(20, 20)
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Spec.UserClick()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim r As New Rectangle(2, 2, Width - 5, Height - 5)
            Dim enabled As Boolean = Spec.Enabled <> ButtonEnabled.False
            Dim ink As Color = PaletteSet.Pick(Spec.ColorMap, ForeColor)
            If Not enabled Then ink = SystemColors.GrayText
            If Spec.Checked = ButtonCheckState.Checked Then g.FillRectangle(SystemBrushes.ControlLight, r)
            g.DrawRectangle(If(Spec.Checked = ButtonCheckState.Checked, SystemPens.ControlDark, SystemPens.ControlLight), r)
            Dim picture As Image = Spec.Image
            If Spec.Checked = ButtonCheckState.Checked AndAlso Spec.ImageStates.ImageCheckedNormal IsNot Nothing Then picture = Spec.ImageStates.ImageCheckedNormal
            If picture IsNot Nothing Then
                If enabled Then
                    g.DrawImage(picture, r)
                Else
                    ControlPaint.DrawImageDisabled(g, New Bitmap(picture, r.Size), r.X, r.Y, BackColor)
                End If
                Return
            End If
            Using pen As New Pen(ink, 2)
                Dim c As New Point(Width \ 2, Height \ 2)
                Select Case Spec.Type
                    Case PaletteButtonSpecStyle.ArrowLeft
                        g.FillPolygon(New SolidBrush(ink), {New Point(c.X - 4, c.Y), New Point(c.X + 3, c.Y - 5), New Point(c.X + 3, c.Y + 5)})
                    Case PaletteButtonSpecStyle.ArrowRight
                        g.FillPolygon(New SolidBrush(ink), {New Point(c.X + 4, c.Y), New Point(c.X - 3, c.Y - 5), New Point(c.X - 3, c.Y + 5)})
                    Case PaletteButtonSpecStyle.ArrowUp
                        g.FillPolygon(New SolidBrush(ink), {New Point(c.X, c.Y - 4), New Point(c.X - 5, c.Y + 3), New Point(c.X + 5, c.Y + 3)})
                    Case PaletteButtonSpecStyle.ArrowDown, PaletteButtonSpecStyle.DropDown
                        g.FillPolygon(New SolidBrush(ink), {New Point(c.X, c.Y + 4), New Point(c.X - 5, c.Y - 3), New Point(c.X + 5, c.Y - 3)})
                    Case PaletteButtonSpecStyle.Close
                        g.DrawLine(pen, c.X - 4, c.Y - 4, c.X + 4, c.Y + 4)
                        g.DrawLine(pen, c.X + 4, c.Y - 4, c.X - 4, c.Y + 4)
                    Case PaletteButtonSpecStyle.PinVertical
                        g.DrawLine(pen, c.X, c.Y - 3, c.X, c.Y + 6)
                        g.DrawLine(pen, c.X - 4, c.Y - 3, c.X + 4, c.Y - 3)
                    Case PaletteButtonSpecStyle.PinHorizontal
                        g.DrawLine(pen, c.X - 6, c.Y, c.X + 3, c.Y)
                        g.DrawLine(pen, c.X + 3, c.Y - 4, c.X + 3, c.Y + 4)
                    Case PaletteButtonSpecStyle.WorkspaceMaximize, PaletteButtonSpecStyle.WorkspaceRestore
                        g.DrawRectangle(pen, c.X - 5, c.Y - 3, 8, 7)
                        g.DrawRectangle(pen, c.X - 2, c.Y - 6, 8, 7)
                    Case Else
                        g.DrawRectangle(pen, c.X - 4, c.Y - 4, 8, 8)
                End Select
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A header strip: image, heading and description, with one button a ButtonSpec. It lies
    ''' across the top or bottom, or up the left or right edge with its text turned.
    ''' </summary>
    Friend Class HeaderBar
        Inherits Control

        Friend Const Thickness As Integer = 26
        Friend Orientation As VisualOrientation = VisualOrientation.Top
        Friend Heading As Func(Of String)
        Friend Description As Func(Of String)
        Friend Picture As Func(Of Image)
        Friend BackOf As Func(Of Color)
        Friend TextOf As Func(Of Color)
        Private _specs As IEnumerable(Of ButtonSpec) = New ButtonSpec() {}

        Friend Sub New()
            DoubleBuffered = True
        End Sub

        Friend ReadOnly Property Vertical As Boolean
            Get
                Return Orientation = VisualOrientation.Left OrElse Orientation = VisualOrientation.Right
            End Get
        End Property

        ''' <summary>Makes one button a spec, showing those that are visible.</summary>
        Friend Sub ShowSpecs(specs As IEnumerable(Of ButtonSpec))
            _specs = specs
            Dim views As New List(Of ButtonSpecView)
            For Each view As ButtonSpecView In Controls
                views.Add(view)
            Next
            Dim index As Integer = 0
            For Each spec As ButtonSpec In specs
                If index >= views.Count Then
                    views.Add(New ButtonSpecView(spec))
                    Controls.Add(views(index))
                ElseIf views(index).Spec IsNot spec Then
                    views(index).Dispose()
                    views(index) = New ButtonSpecView(spec)
                    Controls.Add(views(index))
                End If
                views(index).Visible = spec.Visible
                views(index).BackColor = BackOf()
                views(index).ForeColor = TextOf()
                views(index).Invalidate()
                index += 1
            Next
            For extra As Integer = views.Count - 1 To index Step -1
                views(extra).Dispose()
            Next
            PerformLayout()
            Invalidate()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim near As Integer = If(Picture() Is Nothing, 3, 22)
            Dim far As Integer = If(Vertical, Height, Width) - 3
            For Each view As ButtonSpecView In Controls
                If Not view.Visible Then Continue For
                Dim offset As Integer
                If view.Spec.Edge = PaletteRelativeEdgeAlign.Near Then
                    offset = near
                    near += view.Width + 1
                Else
                    far -= view.Width + 1
                    offset = far
                End If
                view.Location = If(Vertical, New Point((Width - view.Width) \ 2, offset), New Point(offset, (Height - view.Height) \ 2))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackOf())
            Dim x As Integer = 3
            Dim picture As Image = Me.Picture()
            If picture IsNot Nothing Then
                g.DrawImage(picture, If(Vertical, New Rectangle((Width - 16) \ 2, 3, 16, 16), New Rectangle(3, (Height - 16) \ 2, 16, 16)))
                x = 22
            End If
            For Each view As ButtonSpecView In Controls
                If view.Visible AndAlso view.Spec.Edge = PaletteRelativeEdgeAlign.Near Then x += view.Width + 1
            Next
            Dim text As String = Heading()
            If Not String.IsNullOrEmpty(Description()) Then text &= " - " & Description()
            Using bold As New Font(Font, FontStyle.Bold), brush As New SolidBrush(TextOf())
                If Vertical Then
                    g.TranslateTransform(Width \ 2 + 7, x)
                    g.RotateTransform(90)
                    g.DrawString(text, bold, brush, 0, 0)
                    g.ResetTransform()
                Else
                    g.DrawString(text, bold, brush, x, (Height - bold.Height) \ 2)
                End If
            End Using
        End Sub
    End Class

#End Region

#Region "Forms and containers"

    Public Class KryptonForm
        Inherits Form

        Private _paletteMode As PaletteMode = PaletteMode.Global
        Private _textExtra As String
        Private ReadOnly _caption As New HeaderBar

        Public ReadOnly Property StateCommon As PaletteState
        Public ReadOnly Property ButtonSpecs As New ButtonSpecCollection(Of ButtonSpecAny)
        ''' <summary>
        ''' Stored only. This stub shows no tool tip for any ButtonSpec, whereas in Krypton setting
        ''' it to True lets the buttons show their tool tips.
        ''' </summary>
        Public Property AllowButtonSpecToolTips As Boolean
        Public Property CustomCaptionArea As Rectangle

        Public Sub New()
            StateCommon = New PaletteState(AddressOf ApplyPalette)
            _caption.Heading = Function() Text
            _caption.Description = Function() _textExtra
            _caption.Picture = Function() Nothing
            _caption.BackOf = Function() PaletteSet.Pick(StateCommon.Header.Back.Color1, Palette.Header)
            _caption.TextOf = Function() PaletteSet.Pick(StateCommon.Header.Content.ShortText.Color1, Palette.Text)
            _caption.Dock = DockStyle.Top
            _caption.Height = HeaderBar.Thickness
            AddHandler ButtonSpecs.Changed, Sub() _caption.ShowSpecs(ButtonSpecs)
        End Sub

        Friend ReadOnly Property Palette As PaletteSet
            Get
                Return PaletteSet.ForMode(_paletteMode)
            End Get
        End Property

        Public Property PaletteMode As PaletteMode
            Get
                Return _paletteMode
            End Get
            Set(value As PaletteMode)
                _paletteMode = value
                ApplyPalette()
            End Set
        End Property

        Public Property TextExtra As String
            Get
                Return _textExtra
            End Get
            Set(value As String)
                _textExtra = value
                _caption.Invalidate()
            End Set
        End Property

        ''' <summary>Paints the form and everything on it again with the palette and StateCommon.</summary>
        Friend Sub ApplyPalette()
            BackColor = PaletteSet.Pick(StateCommon.Back.Color1, Palette.Back)
            _caption.ShowSpecs(ButtonSpecs)
            RepaintGroups(Controls)
            Invalidate(True)
        End Sub

        Private Shared Sub RepaintGroups(controls As Control.ControlCollection)
            For Each child As Control In controls
                If TypeOf child Is KryptonHeaderGroup Then CType(child, KryptonHeaderGroup).Repaint()
                RepaintGroups(child.Controls)
            Next
        End Sub

        ''' <summary>The caption strip with the ButtonSpecs goes above everything else on the form.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            ' The caption here is an ordinary strip docked at the top of the client area. It is
            ' added only when the form has ButtonSpecs, and the client area grows by its height to
            ' make room. Krypton instead draws the form's button specs in its own custom-painted
            ' window caption and leaves the client size unchanged.
            If ButtonSpecs.Count > 0 AndAlso Not Controls.Contains(_caption) Then
                Controls.Add(_caption)
                _caption.SendToBack()
                ClientSize = New Size(ClientSize.Width, ClientSize.Height + _caption.Height)
            End If
            ApplyPalette()
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            _caption.Invalidate()
        End Sub

        ''' <summary>
        ''' Shown is raised from the message loop once the form is up, as Windows Forms on Windows
        ''' does, so an exception in a Shown handler goes to Application.ThreadException.
        ''' </summary>
        Protected Overrides Sub OnShown(e As EventArgs)
            BeginInvoke(New Action(Sub()
                                       Try
                                           MyBase.OnShown(e)
                                       Catch ex As Exception
                                           Application.OnThreadException(ex)
                                       End Try
                                   End Sub))
        End Sub
    End Class

    Public Class KryptonGroupPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class HeaderGroupValues
        Private ReadOnly _changed As Action
        Private _heading, _description As String
        Private _image As Image

        Friend Sub New(changed As Action, heading As String)
            _changed = changed
            _heading = heading
        End Sub

        Public Property Heading As String
            Get
                Return _heading
            End Get
            Set(value As String)
                _heading = value
                _changed()
            End Set
        End Property
        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value
                _changed()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                _changed()
            End Set
        End Property
    End Class

    ''' <summary>A framed group: a header with its buttons on one edge and a panel for the content.</summary>
    Public Class KryptonHeaderGroup
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _header As New HeaderBar
        Private _position As VisualOrientation = VisualOrientation.Top

        Public ReadOnly Property Panel As New KryptonGroupPanel
        Public ReadOnly Property ButtonSpecs As New ButtonSpecCollection(Of ButtonSpecHeaderGroup)
        Public ReadOnly Property ValuesPrimary As HeaderGroupValues
        Public ReadOnly Property ValuesSecondary As HeaderGroupValues
        Public ReadOnly Property StateCommon As PaletteState
        ''' <summary>
        ''' Stored only. The primary header is drawn the same whatever style is set, unlike Krypton,
        ''' where the header style picks a different look.
        ''' </summary>
        Public Property HeaderStylePrimary As HeaderStyle
        ''' <summary>
        ''' Stored only. This stub never draws a secondary header, so ValuesSecondary never appears
        ''' on screen. Krypton shows the secondary header while this is True.
        ''' </summary>
        Public Property HeaderVisibleSecondary As Boolean = True
        ''' <summary>
        ''' Stored only. Clicking an arrow button spec does not collapse or expand the group here,
        ''' as it does in Krypton while this is True.
        ''' </summary>
        Public Property AutoCollapseArrow As Boolean = True
        ''' <summary>
        ''' Stored only. No tool tips are shown for the header's button specs, unlike Krypton when
        ''' this is True.
        ''' </summary>
        Public Property AllowButtonSpecToolTips As Boolean

        Public Sub New()
            StateCommon = New PaletteState(AddressOf Repaint)
            ValuesPrimary = New HeaderGroupValues(AddressOf Repaint, "Heading")
            ValuesSecondary = New HeaderGroupValues(AddressOf Repaint, "Description")
            _header.Heading = Function() ValuesPrimary.Heading
            _header.Description = Function() ValuesPrimary.Description
            _header.Picture = Function() ValuesPrimary.Image
            _header.BackOf = Function() PaletteSet.Pick(StateCommon.HeaderPrimary.Back.Color1, PaletteSet.Of(Me).Header)
            _header.TextOf = Function() PaletteSet.Pick(StateCommon.HeaderPrimary.Content.ShortText.Color1, PaletteSet.Of(Me).Text)
            AddHandler ButtonSpecs.Changed, Sub() _header.ShowSpecs(ButtonSpecs)
            Controls.Add(_header)
            Controls.Add(Panel)
            DoubleBuffered = True
        End Sub

        Friend Sub Repaint()
            _header.ShowSpecs(ButtonSpecs)
            Panel.BackColor = PaletteSet.Pick(StateCommon.Back.Color1, PaletteSet.Of(Me).Back)
            Invalidate(True)
        End Sub

        Public Overrides Property Text As String
            Get
                Return ValuesPrimary.Heading
            End Get
            Set(value As String)
                ValuesPrimary.Heading = value
            End Set
        End Property

        Public Property HeaderPositionPrimary As VisualOrientation
            Get
                Return _position
            End Get
            Set(value As VisualOrientation)
                _position = value
                _header.Orientation = value
                PerformLayout()
                Repaint()
            End Set
        End Property

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            Repaint()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            Dim r As Rectangle = ClientRectangle
            r.Inflate(-1, -1)
            Dim t As Integer = HeaderBar.Thickness
            Select Case _position
                Case VisualOrientation.Top
                    _header.Bounds = New Rectangle(r.X, r.Y, r.Width, t)
                    Panel.Bounds = New Rectangle(r.X, r.Y + t, r.Width, Math.Max(0, r.Height - t))
                Case VisualOrientation.Bottom
                    _header.Bounds = New Rectangle(r.X, r.Bottom - t, r.Width, t)
                    Panel.Bounds = New Rectangle(r.X, r.Y, r.Width, Math.Max(0, r.Height - t))
                Case VisualOrientation.Left
                    _header.Bounds = New Rectangle(r.X, r.Y, t, r.Height)
                    Panel.Bounds = New Rectangle(r.X + t, r.Y, Math.Max(0, r.Width - t), r.Height)
                Case Else
                    _header.Bounds = New Rectangle(r.Right - t, r.Y, t, r.Height)
                    Panel.Bounds = New Rectangle(r.X, r.Y, Math.Max(0, r.Width - t), r.Height)
            End Select
            _header.PerformLayout()
            MyBase.OnLayout(e)
        End Sub

        ''' <summary>The header, the frame and padding, and the content docked to the top or bottom.</summary>
        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim height As Integer = HeaderBar.Thickness + 2 + Panel.Padding.Vertical
            For Each child As Control In Panel.Controls
                If child.Visible AndAlso (child.Dock = DockStyle.Top OrElse child.Dock = DockStyle.Bottom) Then height += child.Height
            Next
            Return New Size(Width, height)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim border As Color = PaletteSet.Pick(StateCommon.Border.Color1, SystemColors.ControlDark)
            Using pen As New Pen(border)
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Repaint()
        End Sub
    End Class

    ''' <summary>
    ''' Two panels and a splitter between them. A distance out of range is held to the minimum
    ''' sizes; on resizing, FixedPanel keeps that panel's size and None keeps the proportion.
    ''' </summary>
    Public Class KryptonSplitContainer
        Inherits Control
        Implements ISupportInitialize

        Private _distance As Integer = 50
        Private _orientation As Orientation = Orientation.Vertical
        Private _panel2Collapsed As Boolean
        Private _dragging As Boolean
        Private _lastLength As Integer

        Public ReadOnly Property Panel1 As New KryptonGroupPanel
        Public ReadOnly Property Panel2 As New KryptonGroupPanel
        Public ReadOnly Property StateCommon As PaletteState
        Public Property FixedPanel As FixedPanel
        Public Property IsSplitterFixed As Boolean
        ''' <summary>
        ''' Stored only. The separator is always painted as one flat fill, whatever style is chosen,
        ''' unlike Krypton, which draws each separator style differently.
        ''' </summary>
        Public Property SeparatorStyle As SeparatorStyle
        Public Property SplitterWidth As Integer = 5
        Public Property Panel1MinSize As Integer = 25
        Public Property Panel2MinSize As Integer = 25

        Public Sub New()
            StateCommon = New PaletteState(Sub() Invalidate())
            Controls.Add(Panel1)
            Controls.Add(Panel2)
            DoubleBuffered = True
        End Sub

        Private ReadOnly Property Length As Integer
            Get
                Return If(_orientation = Orientation.Vertical, Width, Height)
            End Get
        End Property

        Private Function Clamp(value As Integer) As Integer
            Return Math.Max(0, Math.Max(Panel1MinSize, Math.Min(value, Length - Panel2MinSize - SplitterWidth)))
        End Function

        Public Property SplitterDistance As Integer
            Get
                Return Clamp(_distance)
            End Get
            Set(value As Integer)
                _distance = If(Length > 0, Clamp(value), value)
                PerformLayout()
            End Set
        End Property

        Public Property Orientation As Orientation
            Get
                Return _orientation
            End Get
            Set(value As Orientation)
                _orientation = value
                _lastLength = Length
                PerformLayout()
            End Set
        End Property

        Public Property Panel2Collapsed As Boolean
            Get
                Return _panel2Collapsed
            End Get
            Set(value As Boolean)
                _panel2Collapsed = value
                Panel2.Visible = Not value
                PerformLayout()
            End Set
        End Property

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            If _lastLength > 0 AndAlso Length > 0 Then
                If FixedPanel = FixedPanel.Panel2 Then
                    _distance += Length - _lastLength
                ElseIf FixedPanel = FixedPanel.None Then
                    _distance = CInt(_distance * Length / _lastLength)
                End If
            End If
            _lastLength = Length
            MyBase.OnSizeChanged(e)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            If _panel2Collapsed Then
                Panel1.Bounds = ClientRectangle
            Else
                Dim d As Integer = SplitterDistance
                If _orientation = Orientation.Vertical Then
                    Panel1.Bounds = New Rectangle(0, 0, d, Height)
                    Panel2.Bounds = New Rectangle(d + SplitterWidth, 0, Math.Max(0, Width - d - SplitterWidth), Height)
                Else
                    Panel1.Bounds = New Rectangle(0, 0, Width, d)
                    Panel2.Bounds = New Rectangle(0, d + SplitterWidth, Width, Math.Max(0, Height - d - SplitterWidth))
                End If
            End If
            MyBase.OnLayout(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(PaletteSet.Pick(StateCommon.Separator.Back.Color1, PaletteSet.Of(Me).Back))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            _dragging = Not IsSplitterFixed AndAlso Not _panel2Collapsed
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not IsSplitterFixed Then Cursor = If(_orientation = Orientation.Vertical, Cursors.VSplit, Cursors.HSplit)
            If _dragging Then SplitterDistance = If(_orientation = Orientation.Vertical, e.X, e.Y)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragging = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _lastLength = Length
            PerformLayout()
        End Sub
    End Class

#End Region

#Region "Input controls"

    ''' <summary>A list whose items are drawn with the hover colours of StateTracking.</summary>
    Public Class KryptonListBox
        Inherits Control

        Private _hot As Integer = -1

        Public ReadOnly Property ListBox As New ListBox
        Public ReadOnly Property StateTracking As PaletteState
        ''' <summary>
        ''' Stored only. Items are drawn flat whatever the style, unlike Krypton, where the item
        ''' style changes how each entry looks.
        ''' </summary>
        Public Property ItemStyle As ButtonStyle

        Public Sub New()
            StateTracking = New PaletteState(Sub() ListBox.Invalidate())
            ListBox.Dock = DockStyle.Fill
            ListBox.IntegralHeight = False
            ListBox.DrawMode = DrawMode.OwnerDrawFixed
            ListBox.ItemHeight = 20
            AddHandler ListBox.DrawItem, AddressOf DrawListItem
            AddHandler ListBox.MouseMove, Sub(s, e) Track(ListBox.IndexFromPoint(e.Location))
            AddHandler ListBox.MouseLeave, Sub(s, e) Track(-1)
            Controls.Add(ListBox)
        End Sub

        Private Sub Track(index As Integer)
            If index = _hot Then Return
            _hot = index
            ListBox.Invalidate()
        End Sub

        Private Sub DrawListItem(sender As Object, e As DrawItemEventArgs)
            If e.Index < 0 Then Return
            Dim palette As PaletteSet = PaletteSet.Of(Me)
            Dim back As Color = Color.White
            Dim fore As Color = Color.Black
            If e.Index = _hot Then
                back = PaletteSet.Pick(StateTracking.Item.Back.Color1, palette.Header)
                fore = PaletteSet.Pick(StateTracking.Item.Content.ShortText.Color1, palette.Text)
            ElseIf (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            End If
            PaletteSet.DrawItem(e, ListBox.GetItemText(ListBox.Items(e.Index)), ListBox.Font, back, fore)
        End Sub

        Public ReadOnly Property Items As ListBox.ObjectCollection
            Get
                Return ListBox.Items
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return ListBox.SelectedIndex
            End Get
            Set(value As Integer)
                ListBox.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return ListBox.SelectedItem
            End Get
            Set(value As Object)
                ListBox.SelectedItem = value
            End Set
        End Property

        Public Property Sorted As Boolean
            Get
                Return ListBox.Sorted
            End Get
            Set(value As Boolean)
                ListBox.Sorted = value
            End Set
        End Property
    End Class

    ''' <summary>A combo box whose highlighted item is drawn with the colours of StateTracking.</summary>
    Public Class KryptonComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Public ReadOnly Property StateTracking As PaletteState

        Public Sub New()
            StateTracking = New PaletteState(Sub() Invalidate())
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            If e.Index < 0 Then Return
            Dim palette As PaletteSet = PaletteSet.Of(Me)
            Dim hot As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim back As Color = If(hot, PaletteSet.Pick(StateTracking.Item.Back.Color1, palette.Header), BackColor)
            Dim fore As Color = If(hot, PaletteSet.Pick(StateTracking.Item.Content.ShortText.Color1, palette.Text), ForeColor)
            PaletteSet.DrawItem(e, GetItemText(Items(e.Index)), Font, back, fore)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box with its ButtonSpecs as buttons at the right end.</summary>
    Public Class KryptonTextBox
        Inherits Control

        Private ReadOnly _box As New TextBox
        Private ReadOnly _buttons As New HeaderBar

        Public ReadOnly Property ButtonSpecs As New ButtonSpecCollection(Of ButtonSpecAny)

        Public Sub New()
            _box.Dock = DockStyle.Fill
            _buttons.Dock = DockStyle.Right
            _buttons.Width = 0
            _buttons.Heading = Function() String.Empty
            _buttons.Description = Function() Nothing
            _buttons.Picture = Function() Nothing
            _buttons.BackOf = Function() _box.BackColor
            _buttons.TextOf = Function() _box.ForeColor
            AddHandler ButtonSpecs.Changed, Sub()
                                                ' The strip is sized for every spec, visible or not,
                                                ' so a hidden button still leaves a gap at the
                                                ' right. Krypton leaves no room for a hidden button
                                                ' spec.
                                                _buttons.Width = ButtonSpecs.Count * 21 + 4
                                                _buttons.ShowSpecs(ButtonSpecs)
                                            End Sub
            AddHandler _box.TextChanged, Sub(s, e) OnTextChanged(e)
            Controls.Add(_box)
            Controls.Add(_buttons)
            Height = 24
        End Sub

        Public Overrides Property Text As String
            Get
                Return _box.Text
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _box.Focus()
        End Sub
    End Class

    Public Class KryptonTrackBar
        Inherits TrackBar

        ''' <summary>
        ''' The palette state has no callback, and none of the three properties below is read.
        ''' Unlike Krypton's track bar, which paints itself from these settings, colour, size and
        ''' background choices leave the standard Windows track bar as it is.
        ''' </summary>
        Public ReadOnly Property StateNormal As New PaletteState(Nothing)
        Public Property TrackBarSize As PaletteTrackBarSize
        Public Property BackStyle As PaletteBackStyle
        Public Property DrawBackground As Boolean
    End Class

    Public Class ContentValues
        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Property Text As String
            Get
                Return _owner.Text
            End Get
            Set(value As String)
                _owner.Text = value
            End Set
        End Property
    End Class

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As ContentValues

        Public Sub New()
            Values = New ContentValues(Me)
        End Sub
    End Class

    Public Class KryptonLinkLabel
        Inherits LinkLabel

        Public ReadOnly Property Values As ContentValues
        Public ReadOnly Property StateCommon As PaletteState

        Public Sub New()
            Values = New ContentValues(Me)
            ' Only a font set on ShortText is applied. Colours set in StateCommon are kept but
            ' never painted, unlike Krypton, which draws the label with them.
            StateCommon = New PaletteState(Sub()
                                               If StateCommon.ShortText.Font IsNot Nothing Then Font = StateCommon.ShortText.Font
                                           End Sub)
        End Sub
    End Class

    Public Class KryptonContextMenuHeading
        Inherits Component

        Public Property ExtraText As String
    End Class

    Public Class KryptonContextMenuColorColumns
        Inherits Component
    End Class

#End Region

End Namespace
