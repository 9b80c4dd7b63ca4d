<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUrl
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtURL = New System.Windows.Forms.TextBox()
        Me.BtnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.BtnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(StringTable.aqd(5000), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = StringTable.aqd(1684)
        Me.Label1.Size = New System.Drawing.Size(284, 54)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = StringTable.aqd(23930)
        '
        'TxtURL
        '
        Me.TxtURL.Location = New System.Drawing.Point(16, 105)
        Me.TxtURL.Name = StringTable.aqd(23986)
        Me.TxtURL.Size = New System.Drawing.Size(368, 20)
        Me.TxtURL.TabIndex = 0
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(318, 11)
        Me.BtnOK.Name = StringTable.aqd(1592)
        Me.BtnOK.Size = New System.Drawing.Size(66, 25)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Values.Text = StringTable.aqd(4966)
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(318, 42)
        Me.BtnCancel.Name = StringTable.aqd(4928)
        Me.BtnCancel.Size = New System.Drawing.Size(66, 25)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Values.Text = StringTable.aqd(4950)
        '
        'FrmUrl
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(396, 137)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TxtURL)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.aqd(24002)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.aqd(24018)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtURL As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents BtnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
