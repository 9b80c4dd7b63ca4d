Imports System.ComponentModel
Imports ComponentFactory.Krypton.Toolkit
Imports Vlc.DotNet.Core

Partial Friend Class MainForm

    Inherits KryptonForm

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach to these objects through
    ''' Handles clauses. Assigning a new object to one of these fields moves those handlers onto it
    ''' and detaches them from the old one.
    ''' </summary>
    Private WithEvents kryptonSplitContainerHorizontal As KryptonSplitContainer

    Private WithEvents kryptonSplitContainerVertical As KryptonSplitContainer

    Private WithEvents kryptonHeaderGroupRightTop As KryptonHeaderGroup

    Private WithEvents kryptonHeaderGroupRightBottom As KryptonHeaderGroup
    Private WithEvents buttonSpecUpDown As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup

End Class
