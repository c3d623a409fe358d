' A Windows Forms form, declared as a designer-generated partial class, that holds its controls as
' WithEvents fields along with filter, display and selection state. Each filter has a Boolean use
' flag and a range array. The constructor only calls InitializeComponent. Dispose releases the
' components container before the base form.
Imports System.ComponentModel
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Printing
Imports System.Data.SQLite

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls' events. Friend access opens them
    ''' to other code in the same assembly.
    ''' </summary>
    Friend WithEvents tsbMoveRecords As ToolStripButton
    Friend WithEvents tsbDeleteRecords As ToolStripButton
    Friend WithEvents pbReview As PictureBox
    Friend WithEvents panelFolder As Panel
    Friend WithEvents btnCancel As Button
    Friend WithEvents pbProgress As ProgressBar
    Friend WithEvents btnLoadRecords As Button
    Friend WithEvents btnBrowse As Button
    Friend WithEvents tbDataPath As TextBox
    Friend WithEvents lblFolder As Label
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents btnClose As Button
    Friend WithEvents rbStandardRecords As RadioButton
    Friend WithEvents tsmiDRARONIA As ToolStripMenuItem
    Friend WithEvents tsmiDataExport As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsmiCDC As ToolStripMenuItem

    Private selectType As String
    ''' <summary>
    ''' Shared, so every instance of the form sees one list, and opening a new form does not reset
    ''' it.
    ''' </summary>
    Public Shared fileList As List(Of String)
    Private fileCount As Integer
    Public useFilter As Boolean
    Public useDateRange As Boolean
    ''' <summary>
    ''' An upper bound of 1 gives each range array two elements, indexes 0 and 1.
    ''' </summary>
    Public dateRange(1) As DateTime
    Public useEventRange As Boolean
    Public eventRange(1) As Integer
    Public useSeismicRange As Boolean
    Public seismicRange(1) As Single
    Public useAcousticRange As Boolean
    Public acousticRange(1) As Single
    Private recordsDisplayed As Integer
    Public recordsSelected As Integer
    Private cancelProcess As Boolean
    Public Shared dgvRows As List(Of DataGridViewRow)
    Public fromSearch As Boolean
    Private loading As Boolean
    Private showAcoustic As Boolean
    Private showPPV As Boolean
    Private showAcoustic2 As Boolean
    Private showPPV2 As Boolean
    Public Shared useAdvanced As Boolean
    Public Shared advancedDT As DataTable
    Private showChannel1 As Boolean
    Private showChannel2 As Boolean
    Private showChannel3 As Boolean
    Private showChannel4 As Boolean
    Private showChannel5 As Boolean
    Private showChannel6 As Boolean
    Private showChannel7 As Boolean
    Private showChannel8 As Boolean
    Public cdcStationID As Integer

    ''' <summary>
    ''' Because this constructor does nothing beyond InitializeComponent, the state fields start at
    ''' their type defaults: False, zero or Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True,
            ' and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
