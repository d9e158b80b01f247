Namespace Helpers
    Public Class RALUSHelpers
        ''' <summary>
        ''' Scales by 180/pi, so an input of pi returns 180.
        ''' </summary>
        Public Shared Function RadiansToDegrees(radians As Double) As Double
            Return radians * 180 / Math.PI
        End Function
    End Class
End Namespace
