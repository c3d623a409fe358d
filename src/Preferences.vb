' Declares the controls of a Windows Forms settings dialog as WithEvents fields, so handler
' methods elsewhere in this partial class can bind to them with Handles clauses. The controls
' cover a channel colour swatch, coordinate format choices, curve editing buttons, and a tab of
' server connection fields with a test button.
Imports System.Data.SQLite

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents pbChannel1Color As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Radio buttons in the same parent container are mutually exclusive, so if these three share
    ''' one, at most one format choice is checked at a time.
    ''' </summary>
    Friend WithEvents rbDDMMSS As System.Windows.Forms.RadioButton
    Friend WithEvents rbDDMM As System.Windows.Forms.RadioButton
    Friend WithEvents rbDD As System.Windows.Forms.RadioButton
    Friend WithEvents cbShowCalValue As System.Windows.Forms.CheckBox
    Friend WithEvents btnCurveAdd As Button
    Friend WithEvents btnCurveModify As Button
    Friend WithEvents btnCurveDelete As Button
    Friend WithEvents btnCurveReset As Button
    Friend WithEvents btnCopy As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents cbG As CheckBox
    Friend WithEvents tpCDC As TabPage
    Friend WithEvents tlpCDC As TableLayoutPanel
    Friend WithEvents tbCDCPassword As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbCDCUserName As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents tbCDCDatabaseName As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents tbCDCServerURL As TextBox
    Friend WithEvents btnCDCTest As Button

    'DataSets and TableAdapters
    Private dsPreferences As DataSet

End Class
