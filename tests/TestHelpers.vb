Friend Module TestHelpers
    ''' <summary>Creates and shows Form_Main as the program does, with the given trial start date.</summary>
    Friend Function LoadMainForm(Optional instDate As String = "") As Form_Main
        Soil_Erosion_Calc_1.My.MySettings.Default.InstDate = instDate
        Dim f As New Form_Main
        f.Show()
        Return f
    End Function
End Module
