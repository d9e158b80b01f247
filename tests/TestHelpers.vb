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

    ''' <summary>Runs the action and returns the text of the message box it opens, which is closed.</summary>
    Friend Function MessageFrom(action As Action) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box In Application.OpenForms.OfType(Of Form).Where(Function(o) o.GetType.Name = "MessageBoxForm").ToList
                                       text = box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return text
    End Function
End Module
