' Declares the wizard form's fields: its designer component container, a BetterListView with a
' column header, and private state for a continue flag, a command collection and the active
' command.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents listCommands As ComponentOwl.BetterListView.BetterListView
    Friend WithEvents BetterListViewColumnHeader1 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Private bContinue As Boolean
    ''' <summary>
    ''' A VB Collection indexes from 1, so loops over lCommands start at 1.
    ''' </summary>
    Private lCommands As Microsoft.VisualBasic.Collection
    Private activeCommand As clsCommand

End Class
