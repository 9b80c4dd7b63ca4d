' Fills a language combo box from the files in the lang folder beside the executable, with
' "Default" placed first. Saving copies the chosen language, text color and three startup or tray
' flags onto the main form, reapplies its theme, and persists settings with the first-startup flag
' cleared.
Imports System.IO

Partial Class FrmSettings

    Dim langFolder As String = Application.StartupPath & Path.DirectorySeparatorChar & "lang"
    Dim langFiles() As String
    ''' <summary>
    ''' Holds the custom color as an ARGB integer written as text; only the color dialog sets it.
    ''' </summary>
    Dim ColorValue As String



    Private Sub FrmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        langFiles = Directory.GetFiles(langFolder, "*.*", SearchOption.TopDirectoryOnly)

        ComboLang.Items.Clear()

        ComboLang.Items.Add("Default")

        For Each langFile As String In langFiles
            ' Shows each file name without its extension, so "en.xml" appears as "en".
            ComboLang.Items.Add(Path.GetFileName(langFile).Replace(Path.GetExtension(langFile), String.Empty))
        Next

        ComboLang.SelectedIndex = 0

    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        ' Index 0 is "Default", which leaves the main form's current language untouched.
        If ComboLang.SelectedIndex <> 0 Then
            AppGlobals.Forms.MainForm.SelectedLanguage = ComboLang.Text
            ' The list is offset by one because of "Default", so SelectedIndex 2 maps to
            ' langFiles(1).
            AppGlobals.Forms.MainForm.SelectedLanguageFile = langFiles(ComboLang.SelectedIndex - 1)
        End If

        If RadioDefualt.Checked = True Then
            AppGlobals.Forms.MainForm.ArgbText = RadioDefualt.Text

        ElseIf RadioBlack.Checked Then
            AppGlobals.Forms.MainForm.ArgbText = RadioBlack.Text

        ElseIf RadioSilver.Checked Then
            AppGlobals.Forms.MainForm.ArgbText = RadioSilver.Text

        ElseIf RadioBlue.Checked Then
            AppGlobals.Forms.MainForm.ArgbText = RadioBlue.Text

        ElseIf RadioCcolor.Checked Then
            ' Unlike the preset colors, this passes the dialog's ARGB number instead of the radio
            ' button's caption.
            AppGlobals.Forms.MainForm.ArgbText = Me.ColorValue

        End If

        If ChkLoadChannels.Checked = True Then
            AppGlobals.Forms.MainForm.LoadChannels = True
        Else
            AppGlobals.Forms.MainForm.LoadChannels = False
        End If

        If ChkLoadChat.Checked = True Then
            AppGlobals.Forms.MainForm.LoadChat = True
        Else
            AppGlobals.Forms.MainForm.LoadChat = False
        End If

        If ChkSysTry.Checked = True Then
            AppGlobals.Forms.MainForm.CloseToTray = True
        Else
            AppGlobals.Forms.MainForm.CloseToTray = False
        End If

        ' Runs after every property is set, so the theme picks up the new values.
        AppGlobals.Forms.MainForm.FullTheme()

        My.Settings.FirstStartUp = False
        My.Settings.Save()

        Me.Close()
    End Sub


#Region "Button choose Color"

    Private Sub RadioCcolor_Click(sender As Object, e As EventArgs) Handles RadioCcolor.Click

        ColorDialog1.Reset()

        If ColorDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            ' On cancel, the stored value is cleared and the selection falls back to the default
            ' color.
            ColorValue = String.Empty
            RadioDefualt.Checked = True
        Else
            Me.ColorValue = Me.ColorDialog1.Color.ToArgb().ToString
        End If

    End Sub

#End Region

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub


End Class
