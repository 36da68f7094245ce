''' <summary>
''' Its body declares no fields, methods or event handlers.
''' </summary>
Public Class ViewSimulationFFT

End Class
