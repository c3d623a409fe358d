''' <summary>
''' The values of sharedVariables.processType and hiProcessType, one per entry of the Analyses menu.
''' </summary>
Public Enum ProcessTypes
    Standard = 0
    FFT = 1
    Curve = 2
    Displacement = 3
    Acceleration = 4
    Compare = 5
    CompareFFT = 6
    ResponseSpectra = 7
    ResponseWaveform = 8
    Ponderation = 9
    Filter = 10
End Enum
''' <summary>
''' The waveform analysis whose channels are labelled with their amplitude only.
''' </summary>
Public Enum WFType
    prvs = 8
End Enum
''' <summary>
''' The row of sharedVariables.histogram that a bargraph channel draws: air, peak particle velocity and vector sum.
''' </summary>
Public Enum RotationOption
    Vertical = 0
    radialTransverse = 1
    Longitudinal = 2
End Enum
