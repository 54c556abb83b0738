''' <summary>
''' Stand-in for the capture board SDK's performance counter control: it times what runs between
''' StartCount and StopCount.
''' </summary>
Namespace AxFVXCOMPERFORMANCECOUNTERLib
    Public Class AxFvxPerformanceCounter
        Inherits StandInControl

        Private ReadOnly m_swCount As New Stopwatch()

        Public Sub StartCount()
            m_swCount.Restart()
        End Sub

        ''' <summary>Gives the milliseconds since StartCount.</summary>
        Public Sub StopCount(ByRef dblTime As Double)
            m_swCount.Stop()
            dblTime = m_swCount.Elapsed.TotalMilliseconds
        End Sub
    End Class
End Namespace
