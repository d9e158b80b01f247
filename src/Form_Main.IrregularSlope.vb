' Computes two values on the main form through the shared calc object: a C value for construction
' mulch and an LS factor for an irregular slope. For the mulch value, the type, rate and slope
' percent choices are copied into calc before GetCValueConstrMulch runs, and the results either
' fill two text boxes or clear them. For the irregular slope, the segment-count list shows or
' hides the controls for segments 3 to 5. The button then collects and range-checks the segment
' data into calc, calls GetLSValue_IrrgularSlope and displays LS_RUSLE_FAC. Errors travel as
' non-empty message strings and end in a message box.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox_CLandSlopePercent_SelectedIndexChanged(
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ComboBox_CLandSlopePercent.SelectedIndexChanged

        ' Selection changes raised while formLoading is True are ignored, so partly filled lists
        ' never trigger a calculation.
        If formLoading Then Exit Sub

        ' A SelectedIndex of -1 means that list has no selection; any one empty list resets CValue
        ' to 0 and blanks both output boxes.
        If _
        ComboBox_CTypeOfMulch.SelectedIndex = -1 Or
        ComboBox_CMulchRate.SelectedIndex = -1 Or
        ComboBox_CLandSlopePercent.SelectedIndex = -1 Then
            calc.CValue = 0
            TextBox_CValueConstrMulch.Text = ""
            TextBox_LengthLimitConstrMulch.Text = ""
        Else
            ' The selected values are turned into strings, and an item whose value trims to "" is
            ' treated below the same as no selection.
            calc.CVTypeOfMulch = CStr(ComboBox_CTypeOfMulch.SelectedValue)

            calc.CVMulchRate = CStr(ComboBox_CMulchRate.SelectedValue)

            calc.CVSlopePercent = CStr(ComboBox_CLandSlopePercent.SelectedValue)

            If _
            calc.CVTypeOfMulch.Trim = "" Or
            calc.CVMulchRate.Trim = "" Or
            calc.CVSlopePercent.Trim = "" Then

                calc.CValue = 0
                TextBox_CValueConstrMulch.Text = ""
                TextBox_LengthLimitConstrMulch.Text = ""
            Else
                Dim ret As String
                ' GetCValueConstrMulch signals failure by returning a non-empty message; an empty
                ' string means CValue and CVLengthLimit are ready to display.
                ret = calc.GetCValueConstrMulch()
                If ret <> "" Then
                    MsgBox(ret)
                    calc.CValue = 0
                    TextBox_CValueConstrMulch.Text = ""
                    TextBox_LengthLimitConstrMulch.Text = ""
                    ' Exiting here keeps the cleared boxes from being overwritten with calc values
                    ' after a failed calculation.
                    Exit Sub
                End If
                TextBox_CValueConstrMulch.Text = CStr(calc.CValue)
                TextBox_LengthLimitConstrMulch.Text = calc.CVLengthLimit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the controls for segments 3 to 5 are hidden, so segments 1 and 2 stay visible for every
    ''' segment count.
    ''' </summary>
    Private Sub HideLSIrregSlopeControls()
        Label_Segment3.Visible = False
        Label_Segment4.Visible = False
        Label_Segment5.Visible = False

        Label_Steepness3.Visible = False
        Label_Steepness4.Visible = False
        Label_Steepness5.Visible = False

        NumericUpDown_SlopeSteepness3.Visible = False
        NumericUpDown_SlopeSteepness4.Visible = False
        NumericUpDown_SlopeSteepness5.Visible = False
    End Sub

    Private Sub ShowLSIrregSlopeControls(ByVal nOfSegments As Integer)
        ' Hiding everything first lets a smaller count undo a larger one, e.g. going from 5 to 3
        ' turns segments 4 and 5 back off; a count of 2 or anything outside 3 to 5 leaves just
        ' segments 1 and 2 shown.
        HideLSIrregSlopeControls()

        Select Case nOfSegments
            Case 3
                Label_Segment3.Visible = True
                Label_Steepness3.Visible = True
                NumericUpDown_SlopeSteepness3.Visible = True
            Case 4
                Label_Segment3.Visible = True
                Label_Steepness3.Visible = True
                NumericUpDown_SlopeSteepness3.Visible = True

                Label_Segment4.Visible = True
                Label_Steepness4.Visible = True
                NumericUpDown_SlopeSteepness4.Visible = True
            Case 5
                Label_Segment3.Visible = True
                Label_Steepness3.Visible = True
                NumericUpDown_SlopeSteepness3.Visible = True

                Label_Segment4.Visible = True
                Label_Steepness4.Visible = True
                NumericUpDown_SlopeSteepness4.Visible = True

                Label_Segment5.Visible = True
                Label_Steepness5.Visible = True
                NumericUpDown_SlopeSteepness5.Visible = True
        End Select
    End Sub

    Private Sub ComboBox_IrregSlopeNumOfSegments_SelectedIndexChanged(
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboBox_IrregSlopeNumOfSegments.SelectedIndexChanged

        If formLoading Then Exit Sub

        Try
            ' CInt throws if SelectedValue cannot be converted, and the catch shows that message
            ' without changing visibility.
            Dim ret As Integer = CInt(ComboBox_IrregSlopeNumOfSegments.SelectedValue)
            ShowLSIrregSlopeControls(ret)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" once every used segment is stored in calc, otherwise the first validation
    ''' message; steepness must lie in [0, 100) and lengths must not be negative. Because checking
    ''' stops at the first failure, calc may already hold values for earlier segments when a message
    ''' comes back.
    ''' </summary>
    Private Function LSIrregSlopeCollectData() As String

        Dim ret As String = ""
        Try
            If ComboBox_IrregSlopeRillInterrill.SelectedValue = "" Then
                Throw New Exception("Please, select rill/interrill ratio!")
            End If
            calc.IrregularSlopeRillRatio = CInt(ComboBox_IrregSlopeRillInterrill.SelectedValue)

            If CInt(ComboBox_IrregSlopeNumOfSegments.SelectedValue) < 2 Or
                CInt(ComboBox_IrregSlopeNumOfSegments.SelectedValue) > 5 Then
                Throw New Exception("Incorrect number of segments!")
            End If
            calc.NumOfSegments = CInt(ComboBox_IrregSlopeNumOfSegments.SelectedValue)

            calc.SlopeSteepness1 = Convert.ToDouble(NumericUpDown_SlopeSteepness1.Value)
            If calc.SlopeSteepness1 < 0 Or calc.SlopeSteepness1 >= 100 Then
                Throw New Exception("Incorrect slope steepness for Segment 1!")
            End If

            calc.SlopeLength1 = Convert.ToDouble(NumericUpDown_SlopeLength1.Value)
            If calc.SlopeLength1 < 0 Then
                Throw New Exception("Incorrect slope length for Segment 1!")
            End If

            calc.SlopeSteepness2 = Convert.ToDouble(NumericUpDown_SlopeSteepness2.Value)
            If calc.SlopeSteepness2 < 0 Or calc.SlopeSteepness2 >= 100 Then
                Throw New Exception("Incorrect slope steepness for Segment 2!")
            End If

            calc.SlopeLength2 = Convert.ToDouble(NumericUpDown_SlopeLength1.Value)
            If calc.SlopeLength2 < 0 Then
                Throw New Exception("Incorrect slope length for Segment 2!")
            End If

            ' Exit Try ends collection after the last segment in use, so with 3 segments the
            ' properties for segments 4 and 5 are not written and keep whatever they held before.
            If calc.NumOfSegments < 3 Then Exit Try
            calc.SlopeSteepness3 = Convert.ToDouble(NumericUpDown_SlopeSteepness3.Value)
            If calc.SlopeSteepness3 < 0 Or calc.SlopeSteepness3 >= 100 Then
                Throw New Exception("Incorrect slope steepness for Segment 3!")
            End If

            calc.SlopeLength3 = Convert.ToDouble(NumericUpDown_SlopeLength1.Value)
            If calc.SlopeLength3 < 0 Then
                Throw New Exception("Incorrect slope length for Segment 3!")
            End If

            If calc.NumOfSegments < 4 Then Exit Try
            calc.SlopeSteepness4 = Convert.ToDouble(NumericUpDown_SlopeSteepness4.Value)
            If calc.SlopeSteepness4 < 0 Or calc.SlopeSteepness4 >= 100 Then
                Throw New Exception("Incorrect slope steepness for Segment 4!")
            End If

            calc.SlopeLength4 = Convert.ToDouble(NumericUpDown_SlopeLength1.Value)
            If calc.SlopeLength4 < 0 Then
                Throw New Exception("Incorrect slope length for Segment 4!")
            End If

            If calc.NumOfSegments < 5 Then Exit Try
            calc.SlopeSteepness5 = Convert.ToDouble(NumericUpDown_SlopeSteepness5.Value)
            If calc.SlopeSteepness5 < 0 Or calc.SlopeSteepness5 >= 100 Then
                Throw New Exception("Incorrect slope steepness for Segment 5!")
            End If

            calc.SlopeLength5 = Convert.ToDouble(NumericUpDown_SlopeLength1.Value)
            If calc.SlopeLength5 < 0 Then
                Throw New Exception("Incorrect slope length for Segment 5!")
            End If

        Catch ex As Exception
            ' Conversion errors from CInt and Convert end up here too, so the caller only ever
            ' receives a message string.
            ret = ex.Message
        End Try

        Return ret
    End Function

    Private Sub Button_LSIrregSlope_Click(
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button_LSIrregSlope.Click

        Try
            ' Both steps report problems as strings; rethrowing them sends every failure to one
            ' message box, and the LS text box changes only when both steps succeed.
            Dim ret As String = LSIrregSlopeCollectData()
            If ret <> "" Then Throw New Exception(ret)

            ret = calc.GetLSValue_IrrgularSlope()
            If ret <> "" Then Throw New Exception(ret)

            TextBox_LSValueIrregSlope.Text = calc.LS_RUSLE_FAC.ToString

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Components are released only when disposing is True, and the Finally block makes sure the
    ''' base form is disposed even if that release throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
