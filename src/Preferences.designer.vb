Partial Class Preferences
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Private ReadOnly daHeadings As New SQLite.SQLiteDataAdapter
    Private ReadOnly bsHeadings As New BindingSource
    Private ReadOnly daRemote As New SQLite.SQLiteDataAdapter
    Private ReadOnly bsRemote As New BindingSource
    Private ReadOnly daAdvanced As New SQLite.SQLiteDataAdapter
    Private ReadOnly bsAdvanced As New BindingSource
    Private WithEvents docToPrint As New Printing.PrintDocument

End Class
