Imports System.Reflection

Friend Module TestHelpers
    ''' <summary>Creates and shows Form_Main as the program does, with the given trial start date.</summary>
    Friend Function LoadMainForm(Optional instDate As String = "") As Form_Main
        Soil_Erosion_Calc_1.My.MySettings.Default.InstDate = instDate
        Dim f As New Form_Main
        f.Show()
        Return f
    End Function

    ''' <summary>Calls one of the form's private checks (CheckInput, GetData ...) that return the message.</summary>
    Friend Function CallPrivate(f As Form_Main, name As String) As String
        Return GetType(Form_Main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
    End Function
End Module
