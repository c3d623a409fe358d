' STAND-IN (stubs/Records): not part of the program. Describes one seismograph record file for
' RecordMaker, which writes it in the layout that the program's own parsers read. Tests and the
' seismograph stand-in (its record memory) use it.

''' <summary>The record files that the program lists, one per file extension.</summary>
Public Enum RecordKind
    Evt     ' Mini-Seis III waveform (.evt)
    Cal     ' Mini-Seis III calibration (.cal)
    Hst     ' Mini-Seis III histogram (.hst)
    ProEvt  ' Mini-Seis III Pro waveform (.proevt)
    ProCal  ' Mini-Seis III Pro calibration (.procal)
    ProHst  ' Mini-Seis III Pro histogram (.prohst)
    Dtb     ' Mini-Seis waveform (.dtb)
    Bar     ' Mini-Seis bargraph (.bar)
    Hbt     ' heartbeat (.hbt): a text file whose whole content is a date
    Absf    ' simulation (.absf)
End Enum

''' <summary>
''' What a record holds. Each channel carries a sine burst of Cycles whole cycles at its frequency,
''' starting at the trigger (after the pre-trigger samples), whose largest sample is its peak; a
''' histogram or bargraph carries, per interval, that peak under a half-sine envelope over the
''' intervals. Seismic peaks are in Units (in/s or mm/s), the air peak in millibar. A frequency or
''' peak of 0 leaves the channel flat.
''' </summary>
Public Class RecordSpec
    Public Kind As RecordKind = RecordKind.Evt
    Public SerialNumber As Integer = 1234
    Public EventNumber As Integer = 1
    Public RecordDate As Date = New Date(2024, 3, 5, 14, 30, 0)

    ' Waveforms: samples per second and seconds after the trigger.
    Public SampleRate As Integer = 1024
    Public Duration As Integer = 2
    ' Histograms and bargraphs: number of intervals and seconds per interval.
    Public Intervals As Integer = 60
    Public IntervalSeconds As Integer = 60

    ' The signal, per channel: radial, vertical, transverse (Units) and air (millibar).
    Public RadialHz As Double = 8
    Public VerticalHz As Double = 16
    Public TransverseHz As Double = 32
    Public AirHz As Double = 4
    Public RadialPeak As Double = 0.5
    Public VerticalPeak As Double = 0.25
    Public TransversePeak As Double = 0.125
    Public AirPeak As Double = 0.5
    Public Cycles As Integer = 8

    Public AirOn As Boolean = True
    ' Mini-Seis III and Pro waveforms: compressed data (<EC) instead of plain data (<ED).
    Public Compressed As Boolean = False
    ' Pro only: a second sensor set (channels 5 to 8) carrying the same signal.
    Public SecondUnit As Boolean = False
    ' Summary layout version; 0 takes the default (Mini-Seis III 4, Pro 2).
    Public Version As Integer = 0
    ' "in/s" or "mm/s". Mini-Seis III versions below 4 and Mini-Seis records carry in/s only.
    Public Units As String = "in/s"
    Public Battery As Double = 6.5
    Public CalibrationDate As Date = New Date(2024, 1, 15)

    ' Optional text: the user heading (<UH), the comments the unit stores, the program's notes
    ' (<ND), and a Mini-Seis status string in place of the data ("OVERWRITTEN", "BAD EVENT").
    Public Heading As String = ""
    Public Comments As String = ""
    Public Notes As String = ""
    Public Status As String = ""

    ' Pro only: a GPS fix in decimal degrees.
    Public Latitude As Double? = Nothing
    Public Longitude As Double? = Nothing
End Class
