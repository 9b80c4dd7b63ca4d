Imports ComponentFactory.Krypton.Toolkit

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditFav
    Inherits KryptonForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        If e Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(e)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LstChannels As KryptonListBox
    Friend WithEvents ContextChannels As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsDelete As System.Windows.Forms.ToolStripMenuItem
    'REMARQUE: la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditFav))
        Me.LstChannels = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.ContextChannels = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextChannels.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstChannels
        '
        Me.LstChannels.ContextMenuStrip = Me.ContextChannels
        Me.LstChannels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstChannels.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Cluster
        Me.LstChannels.Location = New System.Drawing.Point(0, 0)
        Me.LstChannels.Name = "LstChannels"
        Me.LstChannels.Size = New System.Drawing.Size(292, 266)
        Me.LstChannels.TabIndex = 2
        '
        'ContextChannels
        '
        Me.ContextChannels.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.ContextChannels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsDelete})
        Me.ContextChannels.Name = "ContextChannels"
        Me.ContextChannels.Size = New System.Drawing.Size(165, 26)
        '
        'TsDelete
        '
        Me.TsDelete.Image = CType(resources.GetObject("TsDelete.Image"), System.Drawing.Image)
        Me.TsDelete.Name = "TsDelete"
        Me.TsDelete.Size = New System.Drawing.Size(164, 22)
        Me.TsDelete.Text = "Supprimer"
        '
        'FrmEditFav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.LstChannels)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEPG"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TV DALLEVIK PC - Guide TV"
        Me.ContextChannels.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
