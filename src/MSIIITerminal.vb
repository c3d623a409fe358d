' Partial form class holding the control fields and the state fields for a terminal window. The
' menu items, grid columns and button are declared WithEvents so that handler methods can bind to
' them with Handles clauses. The constructor builds the controls with InitializeComponent. Dispose
' releases the component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and handlers re-bind whenever a
    ''' field is assigned a new instance.
    ''' </summary>
    Friend WithEvents tsmiResetSeismograph As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsmiDownloadResolution As ToolStripMenuItem
    Friend WithEvents tsmi16Bits As ToolStripMenuItem
    Friend WithEvents tsmi12Bits As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tsmiClose As ToolStripMenuItem
    Friend WithEvents tsmiCalLabFunctions As ToolStripMenuItem
    Friend WithEvents tsmiCommandPrompt As ToolStripMenuItem
    Friend WithEvents colParameter As DataGridViewTextBoxColumn
    Friend WithEvents colSetting As DataGridViewTextBoxColumn
    Friend WithEvents colNewValue As DataGridViewTextBoxColumn
    Friend WithEvents btnApply As Button
    Friend WithEvents tsmiReporting As ToolStripMenuItem
    Friend WithEvents tsmiForceReport As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tsmiActivateHI As ToolStripMenuItem
    Friend WithEvents tsmiActivateHW As ToolStripMenuItem
    Friend WithEvents tsmiLabCodes As ToolStripMenuItem
    Friend WithEvents tsmiUploadSNCal As ToolStripMenuItem
    Friend WithEvents tsmiComments As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents tsmiReviewCalDates As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents tsmiDisableCompression As ToolStripMenuItem
    Friend WithEvents tsmiEnableCompression As ToolStripMenuItem

#Region "Click Variables"
    ''' <summary>
    ''' Class-level Dim is Private; this starts at 0 until code assigns it.
    ''' </summary>
    Dim rowIndex As Integer

    ''' <summary>
    ''' Because of the New initializer, the timer exists as soon as the instance is constructed,
    ''' before InitializeComponent runs in the constructor body.
    ''' </summary>
    Private WithEvents myTimer As New Timer
    ''' <summary>
    ''' These start as 0 and False until set.
    ''' </summary>
    Dim channels As Byte, airUsed As Boolean, AWeighted As Boolean

    ' Trigger Variables
    Dim seismicIPSGain As Single, seismicMMPSGain As Single, seismicIPSTrigger As Single, seismicMMPSTrigger As Single, seismicUnits As String
    ''' <summary>
    ''' Each acoustic unit has its own gain and trigger pair, and the unit strings stay Nothing
    ''' until assigned.
    ''' </summary>
    Dim acousticdBGain As Single, acousticdBTrigger As Single, acousticMbGain As Single, acousticMbTrigger As Single, acousticPaGain As Single, acousticPaTrigger As Single, acousticpsiGain As Single, acousticpsiTrigger As Single, acousticUnits As String

    ''' <summary>
    ''' This flag goes with the six start and end fields below; all of them default to False or 0.
    ''' </summary>
    Private setTimer As Boolean
    Private timerStartOn As Integer
    Private timerStartHour As Integer
    Private timerStartMinute As Integer
    Private timerEndOn As Integer
    Private timerEndHour As Integer
    Private timerEndMinute As Integer

    ''' <summary>
    ''' This flag and its fields mirror the group above for the interval timer.
    ''' </summary>
    Private setIntervalTimer As Boolean
    Private intervalTimerStartOn As Integer
    Private intervalTimerStartHour As Integer
    Private intervalTimerStartMinute As Integer
    Private intervalTimerEndOn As Integer
    Private intervalTimerEndHour As Integer
    Private intervalTimerEndMinute As Integer
    ''' <summary>
    ''' Public, so code outside this class can read or set it directly.
    ''' </summary>
    Public streamClosed As Boolean
    Private isTimeout As Boolean
    Dim mode As String
    Dim cancel As Boolean
    Dim action As String
    Dim instDateTime As String
    Dim sep As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run here so the designer controls exist before any other member
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if components.Dispose
        ' throws.
        Try
            ' components is only disposed on an explicit Dispose call, and only if it was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
