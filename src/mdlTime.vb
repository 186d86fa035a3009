''' <summary>
''' Reads clock ticks and formats the gap between two readings as seconds, three decimals.
''' </summary>
Public Module mdlTime

    Public Function GetTime() As ULong
        Return Now.Ticks
    End Function

    Public Function GetElapsedTime(ByVal startTicks As ULong, ByVal endTicks As ULong) As String
        Return String.Format("{0,0:f3}", (endTicks - startTicks) / 10000000.0)
    End Function

End Module
