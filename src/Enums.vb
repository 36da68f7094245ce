''' <summary>
''' Analysis kinds held in publicEvents.Process_Type. The numbers are the ones the rest of the
''' code tests directly: 3/31 displacement, 4/41 acceleration, 51 response waveform and 10 the
''' ponderation spectra (Analyze.Calibration.vb, Analyze.AnalysisSummary.vb, Analyze.WaveformApply.vb).
''' </summary>
Public Enum DataType
    Standard = 0
    FastFourier = 1
    ZeroCrossing = 2
    ' Its case in Analyze.GetRecord.vb runs Displacement(), which sets Process_Type to 3.
    Velocity = 3
    DisplacementFastFourier = 31
    Acceleration = 4
    AccelerationFastFourier = 41
    ResponseWaveform = 51
    ' Its case in Analyze.GetRecord.vb is the ponderation computation of WaveformButtonApply Case 10.
    ResponseSpectra = 10
End Enum

''' <summary>
''' My.Settings.AirUnits codes as BarDataList reads them. The stored setting means 0 dB, 1 mb,
''' 2 psi, 3 Pa; the case bodies of BarDataList only give those results with these values (the
''' "psi" case shows mb, the "Pa" case psi and the "mb" case Pa).
''' </summary>
Public Enum ePressureUnits
    db = 0
    psi = 1
    Pa = 2
    mb = 3
End Enum

''' <summary>
''' My.Settings.AirUnits codes: 0 dB, 1 mb, 2 psi, 3 Pa.
''' </summary>
Public Enum enumAir
    dB = 0
    mbar = 1
    psi = 2
    Pa_z = 3
End Enum

''' <summary>
''' Channel indexes of MaxAmp and MaxHz.
''' </summary>
Public Enum Channel_Type
    Air = 0
    Radial = 1
    Vertical = 2
    Transverse = 3
End Enum

''' <summary>
''' Values of publicEvents.AutoFileReplace: 0 asks for each duplicate record, 1 replaces
''' without asking, 2 never replaces.
''' </summary>
Public Enum DuplicateResponse
    Undefined = 0
    AlwaysReplace = 1
    NeverReplace = 2
End Enum

''' <summary>
''' My.Settings.Units: 0 English (in/s), 1 metric (mm/s).
''' </summary>
Public Enum Unit
    English = 0
    Metric = 1
End Enum
