''' <summary>
''' Never reports clock manipulation: the shared check returns False on every call.
''' </summary>
Public Class ClockManipulationDetector
    Public Shared Function DetectClockManipulation() As Boolean
        Return False
    End Function
End Class
