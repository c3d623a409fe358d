Imports System.Data.SQLite
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblFilterStatus As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents tsmiDRARONIAExport As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator

    ''' <summary>
    ''' Being Shared, this flag is one value for every open Analyze form, so setting it from one
    ''' window is also seen by any other instance.
    ''' </summary>
    Public Shared cancelAnalysis As Boolean
    ''' <summary>
    ''' Because it is WithEvents, assigning a new PrintDocument moves any Handles-based handlers
    ''' from the old instance to the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument
    Private recordCounter As Integer ' iterator
    Private locatorTop As Single ' coordinate of top of locator
    Private topLeft As Point ' coordinates of top left of event plot
    ''' <summary>
    ''' These lists have no initializer and stay Nothing until assigned, so they must be created
    ''' before any Add or index call.
    ''' </summary>
    Private startView As List(Of Integer)
    Private endView As List(Of Integer)     ' stores
    Private viewCount As Integer            ' starting and ending indices of waveform plots
    Private needRMs As Boolean ' true after import until calculated
    Private printAll As Boolean ' true when printing all records
    Private printCounter As Integer ' number of records printed
    ''' <summary>
    ''' These polarity fields hold 0 until they are first assigned, as Integer fields always start
    ''' at 0.
    ''' </summary>
    Private aPolarity As Integer ' acoustic polarity
    Private rPolarity As Integer ' radial polarity
    Private vPolarity As Integer ' vertical polarity
    Private tPolarity As Integer ' transverse polarity
    Private isCorrected As Boolean ' true when offset corrected
    ''' <summary>
    ''' The 50 units (at resolution 1, as Analyze draws) that drawWaveform leaves right of the
    ''' waveform and drawHistogram on each side of the histogram; the mouse and locator skip them.
    ''' </summary>
    Private ReadOnly calWidth As Integer = 50 ' width of extended calibration pulse

End Class
