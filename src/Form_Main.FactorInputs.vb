' Gathers the soil, slope, rainfall and cover inputs typed into the main form, checks them, and
' hands them to the shared calc object, whose Get methods produce each factor value shown back in
' a text box. Collector functions return an empty string on success or the error text on failure,
' and each button handler raises that text as an exception so one MsgBox reports it. Radio button
' handlers switch which input panel is visible, and combo box handlers look up ready-made values
' in lookup tables. The formLoading flag stops the combo handlers from running while the form is
' filling its controls. The batch section rebuilds the batch table and grid whenever the file
' format changes.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "K Value Calculation"

    ''' <summary>
    ''' Copies the K factor inputs into calc in order and stops at the first failed check, returning
    ''' its message, or an empty string when all pass. Fields assigned before the failing check keep
    ''' their new values.
    ''' </summary>
    Private Function CollectDataK() As String
        CollectDataK = ""
        Try
            calc.PctSilt = CDbl(NumericUpDown_PctSilt.Value)
            If calc.PctSilt < 0 Or calc.PctSilt > 100 Then Throw New Exception("Incorrect percent of silt and very fine sand value!")
            calc.PctSand = CDbl(NumericUpDown_PctSand.Value)
            If calc.PctSand < 0 Or calc.PctSand > 100 Then Throw New Exception("Incorrect percent of sand!")
            ' Each percentage may be in range alone while their sum is not: 60 sand plus 50 silt
            ' gives 110 and is rejected, while 60 plus 40 gives exactly 100 and passes.
            If (calc.PctSand + calc.PctSilt > 100) Then Throw New Exception("Incorrect percent of silt and sand values! Total is greater than 100!")

            calc.PctOM = CDbl(NumericUpDown_PctOM.Value)
            If calc.PctOM < 0 Or calc.PctOM > 100 Then Throw New Exception("Incorrect percent of organic matter!")

            ' An empty SelectedValue means the blank first entry is still selected; the check runs
            ' before CInt so no cast is tried on a blank value.
            If ComboBox_SSCode.SelectedValue = "" Then Throw New Exception("Please, select Soil Structure Code!")
            calc.SSCode = CInt(ComboBox_SSCode.SelectedValue)
            If ComboBox_PPCode.SelectedValue = "" Then Throw New Exception("Please, select Profile Permeability Class!")
            calc.PPCode = CInt(ComboBox_PPCode.SelectedValue)

            ' Only reached when every check passed, so the warning label reflects valid input: 4
            ' percent hides it, 4.5 percent shows it.
            If calc.PctOM > 4 Then
                Label_OMLimit.Visible = True
            Else
                Label_OMLimit.Visible = False
            End If
        Catch ex As Exception
            CollectDataK = ex.Message
        End Try
    End Function

#End Region

#Region "Rill Ratio Combo Boxes"

    ''' <summary>
    ''' Adds columns to the existing dtblRRCodes rather than creating a new table, so it can run
    ''' only once; a second call would fail because the column names already exist. ValueID is the
    ''' primary key, so every row needs a distinct code and the table supports Rows.Find.
    ''' </summary>
    Private Sub InitRillRatioComboBox()
        Dim colValueID As DataColumn
        Dim colDisplayID As DataColumn
        Dim row As DataRow
        Dim pkeys(0) As DataColumn

        colValueID = dtblRRCodes.Columns.Add("ValueID", GetType(System.String))
        pkeys(0) = colValueID
        colDisplayID = dtblRRCodes.Columns.Add("DisplayID", GetType(System.String))
        dtblRRCodes.PrimaryKey = pkeys

        ' The blank row comes first so nothing is chosen until the user picks a ratio; the LS
        ' collector rejects an empty value.
        row = dtblRRCodes.NewRow
        row("ValueID") = ""
        row("DisplayID") = ""
        dtblRRCodes.Rows.Add(row)
        row = dtblRRCodes.NewRow
        row("ValueID") = "0"
        row("DisplayID") = "Low"
        dtblRRCodes.Rows.Add(row)
        row = dtblRRCodes.NewRow
        row("ValueID") = "1"
        row("DisplayID") = "Moderate"
        dtblRRCodes.Rows.Add(row)
        row = dtblRRCodes.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "High"
        dtblRRCodes.Rows.Add(row)
        row = dtblRRCodes.NewRow
        row("ValueID") = "3"
        row("DisplayID") = "Thawing Soils (m=0.5)"
        dtblRRCodes.Rows.Add(row)

    End Sub

    ''' <summary>
    ''' Disposes and replaces dtblRRCodes2 so it can be rebuilt on every call. Unlike the first
    ''' table it has no primary key and stops at code 2, without the thawing soils entry.
    ''' </summary>
    Private Sub InitRillRatioComboBox2()
        dtblRRCodes2.Dispose()

        dtblRRCodes2 = New DataTable
        Dim colValueID As DataColumn
        Dim colDisplayID As DataColumn
        Dim row As DataRow
        colValueID = dtblRRCodes2.Columns.Add("ValueID", GetType(System.String))
        colDisplayID = dtblRRCodes2.Columns.Add("DisplayID", GetType(System.String))

        row = dtblRRCodes2.NewRow
        row("ValueID") = ""
        row("DisplayID") = ""
        dtblRRCodes2.Rows.Add(row)
        row = dtblRRCodes2.NewRow
        row("ValueID") = "0"
        row("DisplayID") = "Low"
        dtblRRCodes2.Rows.Add(row)
        row = dtblRRCodes2.NewRow
        row("ValueID") = "1"
        row("DisplayID") = "Moderate"
        dtblRRCodes2.Rows.Add(row)
        row = dtblRRCodes2.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "High"
        dtblRRCodes2.Rows.Add(row)
    End Sub

#End Region

#Region "Number of segments"
    ''' <summary>
    ''' Rebuilds the segment count table from scratch each call, offering 2 to 5 segments. There is
    ''' no blank row, so the list always holds a selectable count.
    ''' </summary>
    Private Sub InitNumOfSegmentsComboBox()
        dtblNumOfSegments.Dispose()

        dtblNumOfSegments = New DataTable
        Dim colValueID As DataColumn
        Dim colDisplayID As DataColumn
        Dim row As DataRow
        colValueID = dtblNumOfSegments.Columns.Add("ValueID", GetType(System.String))
        colDisplayID = dtblNumOfSegments.Columns.Add("DisplayID", GetType(System.String))

        row = dtblNumOfSegments.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "2"
        dtblNumOfSegments.Rows.Add(row)
        row = dtblNumOfSegments.NewRow
        row("ValueID") = "3"
        row("DisplayID") = "3"
        dtblNumOfSegments.Rows.Add(row)
        row = dtblNumOfSegments.NewRow
        row("ValueID") = "4"
        row("DisplayID") = "4"
        dtblNumOfSegments.Rows.Add(row)
        row = dtblNumOfSegments.NewRow
        row("ValueID") = "5"
        row("DisplayID") = "5"
        dtblNumOfSegments.Rows.Add(row)

    End Sub
#End Region

#Region "LS Value Calculation"

    ''' <summary>
    ''' Loads slope inputs into calc and returns the first error message, or an empty string when
    ''' all pass.
    ''' </summary>
    Private Function LSCollectData() As String
        LSCollectData = ""
        Try
            calc.SlopeSteepness = CDbl(NumericUpDown_SlopeSteepness.Value)
            ' The upper bound is exclusive: 99.9 passes, 100 is rejected. A length of 0 is
            ' accepted.
            If calc.SlopeSteepness < 0 Or calc.SlopeSteepness >= 100 Then Throw New Exception("Incorrect slope steepness!")
            calc.SlopeLength = CDbl(NumericUpDown_SlopeLength.Value)
            If calc.SlopeLength < 0 Then Throw New Exception("Incorrect slope length!")

            If ComboBox_RillRatio.SelectedValue = "" Then Throw New Exception("Please, select rill/interrill ratio!")
            ' CInt turns the code string back into the integer rill ratio code, for example "3"
            ' becomes 3.
            calc.SlopeRillRatio = CInt(ComboBox_RillRatio.SelectedValue)
        Catch ex As Exception
            LSCollectData = ex.Message
        End Try
    End Function

#End Region

#Region "K Value Combo Boxes"

    ''' <summary>
    ''' Shares its lookup with the organic matter handler, so changing either combo refreshes the K
    ''' value shown.
    ''' </summary>
    Private Sub ComboBox_TextureClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TextureClass.SelectedIndexChanged
        If formLoading = True Then Exit Sub

        ' Either combo still on its blank entry clears the result instead of looking it up.
        If ComboBox_TextureClass.SelectedValue = "" Or ComboBox_PctOM.SelectedValue = "" Then
            TextBox_KValue2.Text = ""
            Exit Sub
        End If
        Dim dr As DataRow
        ' Rows.Find needs dtblTextureClasses to have a primary key on the texture value.
        dr = dtblTextureClasses.Rows.Find(ComboBox_TextureClass.SelectedValue)

        ' The organic matter code picks the column: 1 reads OMLT2, 2 reads OMGT2, 3 reads OMAVG.
        ' Any other code leaves the text box as it was.
        If ComboBox_PctOM.SelectedValue = "1" Then
            TextBox_KValue2.Text = dr("OMLT2")
        ElseIf ComboBox_PctOM.SelectedValue = "2" Then
            TextBox_KValue2.Text = dr("OMGT2")
        ElseIf ComboBox_PctOM.SelectedValue = "3" Then
            TextBox_KValue2.Text = dr("OMAVG")
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the texture handler so the result follows whichever combo changed last.
    ''' </summary>
    Private Sub ComboBox_PctOM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_PctOM.SelectedIndexChanged
        If formLoading = True Then Exit Sub

        If ComboBox_TextureClass.SelectedValue = "" Or ComboBox_PctOM.SelectedValue = "" Then
            TextBox_KValue2.Text = ""
            Exit Sub
        End If
        Dim dr As DataRow
        dr = dtblTextureClasses.Rows.Find(ComboBox_TextureClass.SelectedValue)

        If ComboBox_PctOM.SelectedValue = "1" Then
            TextBox_KValue2.Text = dr("OMLT2")
        ElseIf ComboBox_PctOM.SelectedValue = "2" Then
            TextBox_KValue2.Text = dr("OMGT2")
        ElseIf ComboBox_PctOM.SelectedValue = "3" Then
            TextBox_KValue2.Text = dr("OMAVG")
        End If
    End Sub

#End Region

#Region "K Value Radio Buttons"

    ''' <summary>
    ''' CheckedChanged fires on both the button being unchecked and the one being checked; only the
    ''' checked one acts, so it alone decides which of the three K panels shows.
    ''' </summary>
    Private Sub RadioButton_KValue_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_KValue.CheckedChanged
        If RadioButton_KValue.Checked = True Then
            Panel_KValueCalculated.Visible = False
            Panel_KValueCode.Visible = False
            Panel_KValue.Visible = True
        End If
    End Sub

    Private Sub RadioButton_KValueCode_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_KValueCode.CheckedChanged
        If RadioButton_KValueCode.Checked = True Then
            Panel_KValueCalculated.Visible = False
            Panel_KValueCode.Visible = True
            Panel_KValue.Visible = False
        End If
    End Sub

    Private Sub RadioButton_KValueCalculated_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_KValueCalculated.CheckedChanged
        If RadioButton_KValueCalculated.Checked = True Then
            Panel_KValueCalculated.Visible = True
            Panel_KValueCode.Visible = False
            Panel_KValue.Visible = False
        End If
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' The collector's message is thrown so validation errors and errors from the K calculation
    ''' reach the same MsgBox.
    ''' </summary>
    Private Sub Button_KVCalc_Click(sender As Object, e As EventArgs) Handles Button_KVCalc.Click
        Try
            Dim msg As String
            msg = CollectDataK()
            If msg <> "" Then Throw New Exception(msg)

            ' Runs only after the inputs passed validation, and the K value is read back from calc
            ' after the call.
            calc.GetKValue()
            TextBox_KValue3.Text = calc.KValue.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button_RCalcAB_Click(sender As Object, e As EventArgs) Handles Button_RCalcAB.Click
        Try
            ' Set before the checks, so the winter adjustment flag is stored even when a later
            ' check fails.
            calc.WinterAdj = CheckBox_RWntrAdj.Checked

            If TextBox_TWP.Text.Trim = "" Then Throw New Exception("Please provide a Township value!")
            If TextBox_RGE.Text.Trim = "" Then Throw New Exception("Please provide a Range value!")
            ' If no meridian item is selected, SelectedItem is Nothing and ToString throws; the
            ' Catch shows that error instead.
            If ComboBox_Meridian.SelectedItem.ToString.Trim = "" Then Throw New Exception("Please select a Meredian!")

            ' CInt throws on non-numeric text such as "12a"; the Catch shows the conversion error.
            calc.TWP = CInt(TextBox_TWP.Text.Trim)
            calc.RGE = CInt(TextBox_RGE.Text.Trim)
            calc.MER = ComboBox_Meridian.SelectedItem.ToString.Trim

            Dim msg As String
            ' Township, range and meridian must be in calc before this call; a non-empty return
            ' means the R value could not be produced.
            msg = calc.GetRValueAB()
            If msg <> "" Then Throw New Exception(msg)

            TextBox_RValueAB.Text = calc.RValue
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button_LSCalc_Click(sender As Object, e As EventArgs) Handles Button_LSCalc.Click
        Try
            Dim msg As String
            msg = LSCollectData()
            If msg <> "" Then Throw New Exception(msg)

            ' Two stages: input errors stop before the calculation, and an error reported by the
            ' calculation stops before the result is shown.
            msg = calc.GetLSValue_RUSLE_FAC()
            If msg <> "" Then Throw New Exception(msg)

            TextBox_LSValue2.Text = calc.LS_RUSLE_FAC.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button_CValueMech_Click(sender As Object, e As EventArgs) Handles Button_CValueMech.Click
        Try
            Dim msg As String
            msg = CollectDataCValueMech()
            If msg <> "" Then Throw New Exception(msg)

            msg = calc.GetCValueMechPrep()
            If msg <> "" Then Throw New Exception(msg)

            TextBox_CValueMech.Text = calc.CValue
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the mechanical site preparation choices into calc and returns the first error message
    ''' or an empty string.
    ''' </summary>
    Private Function CollectDataCValueMech() As String
        CollectDataCValueMech = ""
        Try
            calc.CVSitePrep = ComboBox_CVSitePrep.SelectedValue
            If calc.CVSitePrep.Trim = "" Then Throw New Exception("Please select Site Preparation method!")

            ' Mulch cover has no blank check; if its value is empty, CInt throws and that
            ' conversion message is returned instead.
            calc.CVMulchCover = CInt(ComboBox_CVMulchCover.SelectedValue)

            calc.CVSoilCondition = ComboBox_CVSoilCondition.SelectedValue
            If calc.CVSoilCondition.Trim = "" Then Throw New Exception("Please select Soil Condition!")

            calc.CVWeedCover = ComboBox_CVWeedCover.SelectedValue
            If calc.CVWeedCover.Trim = "" Then Throw New Exception("Please select Weed Cover type!")

        Catch ex As Exception
            CollectDataCValueMech = ex.Message
        End Try
    End Function

#End Region

#Region "LS Radio Buttons"

    ''' <summary>
    ''' Like the K radios, only the newly checked button sets which of the three LS panels shows.
    ''' </summary>
    Private Sub RadioButton_LSValue_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_LSValue.CheckedChanged
        If RadioButton_LSValue.Checked Then
            Panel_LSValueCalculated.Visible = False
            Panel_LSValuePredef.Visible = True
            Panel_LSValueIrregSlope.Visible = False
        End If
    End Sub

    Private Sub RadioButton_LSValueCalculated_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_LSValueCalculated.CheckedChanged
        If RadioButton_LSValueCalculated.Checked Then
            Panel_LSValueCalculated.Visible = True
            Panel_LSValuePredef.Visible = False
            Panel_LSValueIrregSlope.Visible = False
        End If
    End Sub

    Private Sub RadioButton_LSValueIrregSlope_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_LSValueIrregSlope.CheckedChanged
        If RadioButton_LSValueIrregSlope.Checked Then
            Panel_LSValueCalculated.Visible = False
            Panel_LSValuePredef.Visible = False
            Panel_LSValueIrregSlope.Visible = True
        End If
    End Sub

#End Region

#Region "R Radio Buttons"

    ''' <summary>
    ''' Only two R panels, so each handler shows one and hides the other.
    ''' </summary>
    Private Sub RadioButton_RValue_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_RValue.CheckedChanged
        If RadioButton_RValue.Checked Then
            Panel_RValueAB.Visible = False
            Panel_RValuePredef.Visible = True
        End If
    End Sub

    Private Sub RadioButton_RValueAB_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_RValueAB.CheckedChanged
        If RadioButton_RValueAB.Checked Then
            Panel_RValueAB.Visible = True
            Panel_RValuePredef.Visible = False
        End If
    End Sub

#End Region

#Region "C Radio Buttons"

    ''' <summary>
    ''' Each C radio calls HideCPanels before showing its own panel.
    ''' </summary>
    Private Sub RadioButton_CValue_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CValue.CheckedChanged
        If RadioButton_CValue.Checked Then
            HideCPanels()
            Panel_CValue.Visible = True
        End If
    End Sub

    Private Sub RadioButton_CValueAgriculture_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CValueAgriculture.CheckedChanged
        If RadioButton_CValueAgriculture.Checked Then
            HideCPanels()
            Panel_CValueAgriculture.Visible = True
        End If
    End Sub

    Private Sub RadioButton_CValueMech_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CValueMech.CheckedChanged
        If RadioButton_CValueMech.Checked Then
            HideCPanels()
            Panel_CValueMech.Visible = True
        End If
    End Sub

    Private Sub RadioButton_CValueUndForestLand_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CValueUndForestLand.CheckedChanged
        If RadioButton_CValueUndForestLand.Checked Then
            HideCPanels()
            Panel_CValueForest.Visible = True
        End If
    End Sub

    Private Sub RadioButton_CValuePermPasture_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CValuePermPasture.CheckedChanged
        If RadioButton_CValuePermPasture.Checked Then
            HideCPanels()
            Panel_CValuePermPasture.Visible = True
        End If
    End Sub

    Private Sub RadioButton_CValueConstrMulch_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CValueConstrMulch.CheckedChanged
        If RadioButton_CValueConstrMulch.Checked Then
            HideCPanels()
            Panel_CValueConstrMulch.Visible = True
        End If
    End Sub

#End Region

#Region "C Calculation"

    ''' <summary>
    ''' Looks up a ready-made agricultural C value for the chosen crop and tillage pair.
    ''' </summary>
    Private Sub ComboBox_TillType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TillType.SelectedIndexChanged
        If formLoading = True Then Exit Sub

        ' A selected value of 0 on either combo clears the result rather than searching.
        If ComboBox_TillType.SelectedValue = 0 Or ComboBox_FieldCrop.SelectedValue = 0 Then
            TextBox_CValueAgriculture.Text = ""
            Exit Sub
        End If

        ' Key order is crop then tillage, so it must match the column order of the primary key on
        ' dtblCValuesAgriculture.
        Dim key(1) As Object
        key(0) = ComboBox_FieldCrop.SelectedValue
        key(1) = ComboBox_TillType.SelectedValue
        Dim dr As DataRow
        dr = calc.dtblCValuesAgriculture.Rows.Find(key)
        TextBox_CValueAgriculture.Text = dr("CValue")
    End Sub

    ''' <summary>
    ''' Removes the first selected grid row from the P value table, then recomputes and shows the
    ''' total from the remaining rows.
    ''' </summary>
    Private Sub Button_PValueDelete_Click(sender As Object, e As EventArgs) Handles Button_PValueDelete.Click
        Try
            If DataGridView_PValue.SelectedRows.Count = 0 Then Exit Sub
            ' The grid is bound to the table, so DataBoundItem gives the row view and its Row is
            ' the row in calc.dtblPValues.
            Dim dr As DataRow = DataGridView_PValue.SelectedRows(0).DataBoundItem.Row
            calc.dtblPValues.Rows.Remove(dr)

            ' Recomputed after removal so the total no longer includes the deleted row.
            Dim total As Double = calc.GetPValueTotal
            TextBox_PValueCalc.Text = CStr(total)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Batch Calculation"

    Private Sub Button_UploadFile_Click(sender As Object, e As EventArgs) Handles Button_UploadFile.Click
        ' Opened modally, so the main form waits until the upload dialog closes.
        Form_Upload.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each format change resets the batch screen: buttons, table and grid are all rebuilt for the
    ''' new format.
    ''' </summary>
    Private Sub ComboBox_FileFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_FileFormat.SelectedIndexChanged
        If formLoading = True Then Exit Sub

        Try
            'disable the Upload button until the file format is selected
            If ComboBox_FileFormat.SelectedValue <> "" Then
                Button_UploadFile.Enabled = True
                ' Save and calculate stay disabled after any format change, since the new table
                ' holds no uploaded data yet.
                Button_SaveBatchToCSV.Enabled = False
                Button_CalcBatch.Enabled = False
            Else
                Button_UploadFile.Enabled = False
                Button_SaveBatchToCSV.Enabled = False
                Button_CalcBatch.Enabled = False
            End If

            'initiallize the batch datattable
            Dim msg As String
            ' Runs even when the blank format is chosen; a non-empty return is shown as an error.
            msg = batch.InitBatchTable(ComboBox_FileFormat.SelectedValue)
            If msg <> "" Then Throw New Exception(msg)

            ' Rebinds the grid to the table just built before InitDGVBatch sets up its columns for
            ' the format.
            DataGridView_Batch.DataSource = batch.dtblBatch

            InitDGVBatch(ComboBox_FileFormat.SelectedValue)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
