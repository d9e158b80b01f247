' Validates and collects the soil-loss factor inputs (R, K, LS, C and P) from the main form.
' CheckInput runs only for methods whose values are computed and stored in `calc`. It rejects
' missing selections and any screen value that no longer matches what `calc` last stored, forcing
' the user to refresh that factor first. GetData then reads each factor's chosen value into RCalc,
' KCalc, LSCalc, CCalc and PCalc. It also fills a type label and a detail comment per factor,
' mostly built from `calc`'s stored inputs rather than the controls. Both return an empty string
' on success or the message of the first failed check.
Imports System.Data.SQLite

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ' Field declarations
    Private formLoading As Boolean = True

    'DataTables declaration
    Private dtblSSCodes As New DataTable
    Private dtblPPCodes As New DataTable
    ''' <summary>
    ''' Looked up with Rows.Find by rill/interrill ratio code in GetData, so it needs a primary key
    ''' on that code column.
    ''' </summary>
    Private dtblRRCodes As New DataTable
    Private dtblRRCodes2 As New DataTable
    Private dtblNumOfSegments As New DataTable
    Private dtblTextureClasses As New DataTable
    Private dtblPctOM As New DataTable

    ''' <summary>
    ''' Holds the inputs last used to compute each factor and the lookup tables for the C methods;
    ''' CheckInput compares the controls against these fields.
    ''' </summary>
    Public calc As New ClassCalc
    Public batch As New ClassBatches

    ''' <summary>
    ''' The relative path resolves against the process's working directory, not the executable's
    ''' folder.
    ''' </summary>
    Private con As New SQLiteConnection("Data Source=Data/soildata.db3")

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each check throws on failure, so checking stops at the first problem and only that message
    ''' is returned. Only the sections whose radio button is checked are examined.
    ''' </summary>
    Private Function CheckInput() As String
        Dim err As String = ""

        Try
            'R Value
            If RadioButton_RValueAB.Checked Then
                If TextBox_TWP.Text.Trim = "" Then Throw New Exception("Please provide a Township value!")
                If TextBox_RGE.Text.Trim = "" Then Throw New Exception("Please provide a Range value!")
                If ComboBox_Meridian.SelectedItem.ToString.Trim = "" Then Throw New Exception("Please select a Meredian!")

                ' Uses Or rather than OrElse, so every comparison is evaluated. Any change to
                ' township, range, meridian or the winter checkbox since the last refresh leaves
                ' `calc` stale and is rejected.
                If TextBox_TWP.Text <> calc.TWP _
                        Or TextBox_RGE.Text <> calc.RGE _
                        Or ComboBox_Meridian.SelectedItem.ToString.Trim <> calc.MER _
                        Or CheckBox_RWntrAdj.Checked <> calc.WinterAdj _
                        Then
                    Throw New Exception("Please refresh R value!")
                End If
            End If

            'K Value 
            If RadioButton_KValueCalculated.Checked Then
                ' Only the calculated K method has inputs stored in `calc`, so only it needs the
                ' required-field and staleness checks.
                If ComboBox_SSCode.SelectedValue = "" Then Throw New Exception("Please, select Soil Structure Code!")
                If ComboBox_PPCode.SelectedValue = "" Then Throw New Exception("Please, select Profile Permeability Class!")

                ' All five K inputs must equal the values `calc` stored at the last refresh; for
                ' example, editing the sand percentage afterwards makes this fail.
                If calc.SSCode <> ComboBox_SSCode.SelectedValue _
                        Or calc.PPCode <> ComboBox_PPCode.SelectedValue _
                        Or calc.PctSilt <> NumericUpDown_PctSilt.Value _
                        Or calc.PctSand <> NumericUpDown_PctSand.Value _
                        Or calc.PctOM <> NumericUpDown_PctOM.Value Then
                    Throw New Exception("Please refresh K value!")
                End If
            End If

            'LS Value
            If RadioButton_LSValueCalculated.Checked Then
                ' Steepness must lie in [0, 100): 99.9 passes, 100 is rejected.
                If NumericUpDown_SlopeSteepness.Value < 0 Or NumericUpDown_SlopeSteepness.Value >= 100 Then Throw New Exception("Incorrect slope steepness!")
                If NumericUpDown_SlopeLength.Value < 0 Then Throw New Exception("Incorrect slope length!")
                If ComboBox_RillRatio.SelectedValue = "" Then Throw New Exception("Please, select rill/interrill ratio!")

                ' The rill ratio combo value is converted with CInt before comparing, because
                ' `calc` stores it as a number.
                If calc.SlopeSteepness <> NumericUpDown_SlopeSteepness.Value _
                        Or calc.SlopeLength <> NumericUpDown_SlopeLength.Value _
                        Or calc.SlopeRillRatio <> CInt(ComboBox_RillRatio.SelectedValue) _
                       Then
                    Throw New Exception("Please refresh LS value!")
                End If
            End If

            'P Value
            'Nothing

            'C value

            'Calculating C for veg cover and vertical cover 
            If RadioButton_CValuePermPasture.Checked Then
                If ComboBox_CVegCanopyType.SelectedValue.ToString.Trim = "" Then Throw New Exception("Please select Vegetative Canopy Type!")
                ' A canopy percent is only required when the canopy type is not "NC"; with "NC", a
                ' percent of 0 is accepted.
                If ComboBox_CVegCanopyType.SelectedValue.ToString.Trim <> "NC" _
                        And ComboBox_CPercentVegCanopyCover.SelectedValue = 0 Then Throw New Exception("Please select Vegetative Canopy Percent Cover!")
                If ComboBox_CGroundCoverType.SelectedValue.ToString.Trim = "" Then Throw New Exception("Please select Soil Surface Cover Type!")

                If calc.CVegCanopyType <> ComboBox_CVegCanopyType.SelectedValue _
                    Or calc.CPercentVegCanopyCover <> ComboBox_CPercentVegCanopyCover.SelectedValue _
                    Or calc.CGroundCoverType <> ComboBox_CGroundCoverType.SelectedValue _
                    Or calc.CPercentGroundCover <> ComboBox_CPercentGroundCover.SelectedValue Then _
                  Throw New Exception("Please refresh C value!")
            End If

            'Mechanically prepared woodland sites
            If RadioButton_CValueMech.Checked Then
                If ComboBox_CVSitePrep.SelectedValue.ToString.Trim = "" Then Throw New Exception("Please select Site Preparation method!")
                If ComboBox_CVSoilCondition.SelectedValue.ToString.Trim = "" Then Throw New Exception("Please select Soil Condition!")
                If ComboBox_CVWeedCover.SelectedValue.ToString.Trim = "" Then Throw New Exception("Please select Weed Cover type!")

                ' Mulch cover has no required-value check above, but it still takes part in the
                ' staleness comparison.
                If calc.CVSitePrep <> ComboBox_CVSitePrep.SelectedValue _
                    Or calc.CVMulchCover <> ComboBox_CVMulchCover.SelectedValue _
                    Or calc.CVSoilCondition <> ComboBox_CVSoilCondition.SelectedValue _
                    Or calc.CVWeedCover <> ComboBox_CVWeedCover.SelectedValue Then _
                    Throw New Exception("Please refresh C value!")
            End If

            'Constrution Slopes - Mulching
            If RadioButton_CValueConstrMulch.Checked Then
                ' For construction mulching only the mulch type is required; no comparison with
                ' `calc` is made here.
                If ComboBox_CTypeOfMulch.SelectedValue.ToString.Trim = "" Then Throw New Exception("Please select Type of Mulch!")
            End If

        Catch ex As Exception
            ' Any exception raised inside the block, including a conversion or null access, ends
            ' up as the returned message.
            err = ex.Message
        End Try

        Return err
    End Function

    ''' <summary>
    ''' Resets the five factor values, then handles each factor in turn: it sets its type label and
    ''' comment, reads its value and enforces a lower bound. The first failure stops the rest.
    ''' </summary>
    Private Function GetData() As String
        Dim err As String = ""

        Dim dr As DataRow
        Dim SSCodeTxt As String
        Dim PPCodeTxt As String
        Dim RillRatioTxt As String

        Try
            ' Starting from 0 means a factor whose radio buttons are all unchecked stays 0 and is
            ' then rejected by the positivity check that follows it.
            RCalc = 0
            KCalc = 0
            LSCalc = 0
            CCalc = 0
            PCalc = 0

            'R Value
            If RadioButton_RValue.Checked Then
                RVType = "Predefined"
                RVComment = ""
                If TextBox_RValue1.Text.Trim = "" Then Throw New Exception("R Value cannot be empty!")
                ' CDbl throws on non-numeric text; the exception is caught below and its message
                ' returned.
                RCalc = CDbl(TextBox_RValue1.Text)
            ElseIf RadioButton_RValueAB.Checked Then
                RVType = "Geo-Based Value (Alberta)"
                ' The legal description comes from `calc`, so it reflects the screen only when
                ' CheckInput has already confirmed the values match.
                RVComment = vbCrLf & "Legal Description: " & calc.TWP.ToString.Trim & " - " & calc.RGE.ToString.Trim & " - " & calc.MER.ToString.Trim

                If calc.WinterAdj Then
                    RVComment &= vbCrLf & "Winter Adjustment is Applied: Yes (Rs=" & calc.RSValue.ToString & ")"
                Else
                    RVComment &= vbCrLf & "Winter Adjustment is Applied: No"
                End If

                If TextBox_RValueAB.Text.Trim = "" Then Throw New Exception("R Value cannot be empty!")
                RCalc = CDbl(TextBox_RValueAB.Text)
            End If
            'Can not be 0 (or negative)
            If RCalc <= 0 Then Throw New Exception("R Value cannot be 0 !")


            'K Value
            If RadioButton_KValue.Checked Then
                KVType = "Predefined"
                KVComment = ""
                If TextBox_KValue1.Text.Trim = "" Then Throw New Exception("K Value cannot be empty!")
                KCalc = CDbl(TextBox_KValue1.Text)
            ElseIf RadioButton_KValueCode.Checked Then
                KVType = "Textural Classification Code Based"
                KVComment = vbCrLf & "Texture Class: " & CType(ComboBox_TextureClass.SelectedItem, DataRowView)("DisplayID") & vbCrLf _
                    & "Percent of Organic Matter: " & CType(ComboBox_PctOM.SelectedItem, DataRowView)("DisplayID")
                If TextBox_KValue2.Text.Trim = "" Then Throw New Exception("K Value cannot be empty!")
                KCalc = CDbl(TextBox_KValue2.Text)
            ElseIf RadioButton_KValueCalculated.Checked Then
                ' Finds the display text by the primary-key code stored in `calc`. If no row
                ' matches, `dr` is Nothing and the next line throws, which is caught and returned.
                dr = dtblSSCodes.Rows.Find(calc.SSCode)
                SSCodeTxt = dr("DisplayID").ToString.Trim
                dr = dtblPPCodes.Rows.Find(calc.PPCode)
                PPCodeTxt = dr("DisplayID").ToString.Trim
                KVType = "Calculated Value"
                ' When organic matter exceeds 4 a note is appended; for example PctOM 5 gives
                ' "Percent of Organic Matter: 5 (4% OM Limit Applies!)".
                KVComment = "" & vbCrLf _
                    & "Percent Silt & Very Fine Sand: " & calc.PctSilt.ToString & vbCrLf _
                    & "Percent of Sand: " & calc.PctSand.ToString & vbCrLf _
                    & "Percent of Organic Matter: " & calc.PctOM.ToString _
                    & IIf(calc.PctOM > 4, " (4% OM Limit Applies!)", "") & vbCrLf _
                    & "Soil Structure Code: " & SSCodeTxt & vbCrLf _
                    & "Profile Permeability Class: " & PPCodeTxt

                If TextBox_KValue3.Text.Trim = "" Then Throw New Exception("K Value cannot be empty!")
                KCalc = CDbl(TextBox_KValue3.Text)
            End If

            'Can not be 0 (or negative)
            If KCalc <= 0 Then Throw New Exception("K Value cannot be 0 !")


            'LS Value
            If RadioButton_LSValue.Checked Then
                LSVType = "Predefined"
                LSVComment = ""
                If TextBox_LSValue1.Text.Trim = "" Then Throw New Exception("LS Value cannot be empty!")
                LSCalc = CDbl(TextBox_LSValue1.Text)
            ElseIf RadioButton_LSValueCalculated.Checked Then
                ' Rill ratio text is found by the numeric code saved in `calc`, matching the CInt
                ' comparison in CheckInput.
                dr = dtblRRCodes.Rows.Find(calc.SlopeRillRatio)
                RillRatioTxt = dr("DisplayID").ToString.Trim
                LSVType = "Calculated Value"
                LSVComment = vbCrLf _
                            & "Slope Length: " & calc.SlopeLength.ToString & " m" & vbCrLf _
                            & "Slope Steepness: " & calc.SlopeSteepness.ToString & "%" & vbCrLf _
                            & "Rill/Inter-rill Erosion Ratio: " & RillRatioTxt
                If TextBox_LSValue2.Text.Trim = "" Then Throw New Exception("LS Value cannot be empty!")
                ' The text box is only checked for being non-empty; the value itself is taken from
                ' `calc.LS_RUSLE_FAC`, not parsed from the box.
                LSCalc = calc.LS_RUSLE_FAC
            End If
            'Can not be 0 (or negative)
            If LSCalc <= 0 Then Throw New Exception("LS Value cannot be 0 !")


            'C value
            If RadioButton_CValue.Checked Then
                CVType = "Predefined"
                CVComment = ""
                If TextBox_CValue1.Text.Trim = "" Then Throw New Exception("C Value cannot be empty!")
                CCalc = CDbl(TextBox_CValue1.Text)
            ElseIf RadioButton_CValueAgriculture.Checked Then
                CVType = "Generalized - Agriculture (Alberta)"
                ' The agriculture labels come from the selected combo rows themselves, not from
                ' `calc`.
                CVComment = vbCrLf & "Field Crop: " & CType(ComboBox_FieldCrop.SelectedItem, DataRowView)("FieldCropName") & vbCrLf _
                    & "Tillage Type: " & CType(ComboBox_TillType.SelectedItem, DataRowView)("TillTypeName")
                If TextBox_CValueAgriculture.Text.Trim = "" Then Throw New Exception("C Value cannot be empty!")
                CCalc = CDbl(TextBox_CValueAgriculture.Text)
            ElseIf RadioButton_CValuePermPasture.Checked Then
                ' Each lookup uses the code stored in `calc` and reads the row's "DisplayID"
                ' column directly from the Find result.
                Dim dtblCVegCanopyTypeTxt As String = calc.dtblCVegCanopyType.Rows.Find(calc.CVegCanopyType)("DisplayID")
                Dim dtblCGroundCoverTypeTxt As String = calc.dtblCGroundCoverType.Rows.Find(calc.CGroundCoverType)("DisplayID")
                Dim dtblCPercentGroundCoverTxt As String = calc.dtblCPercentGroundCover.Rows.Find(calc.CPercentGroundCover)("DisplayID")

                CVType = "Permanent Pasture, Range, and Idle Land"
                CVComment = vbCrLf & "Vegetative Canopy Type: " & dtblCVegCanopyTypeTxt & vbCrLf _
                                    & "Vegetative Canopy Percent Cover: " & calc.CPercentVegCanopyCover.ToString & "%" & vbCrLf _
                                    & "Soil Surface Cover Type: " & dtblCGroundCoverTypeTxt & vbCrLf _
                                    & "Percent Ground Cover: " & dtblCPercentGroundCoverTxt
                If TextBox_CValuePermPasture.Text.Trim = "" Then Throw New Exception("C Value cannot be empty!")
                CCalc = CDbl(TextBox_CValuePermPasture.Text)
            ElseIf RadioButton_CValueUndForestLand.Checked Then
                CVType = "Undisturbed Forest Land"
                ' The forest comment uses the combo values directly, because this method keeps no
                ' inputs in `calc`.
                CVComment = vbCrLf & "Percent of area covered by canopy of trees and undergrowth: " & ComboBox_CVCanopyCover.SelectedValue & "%" & vbCrLf _
                                    & "Percent of area covered by duff at least 2 inches deep: " & ComboBox_CVDuffCover.SelectedValue & "%"
                If TextBox_CValueForest.Text.Trim = "" Then Throw New Exception("C Value cannot be empty!")
                CCalc = CDbl(TextBox_CValueForest.Text)
            ElseIf RadioButton_CValueMech.Checked Then
                Dim CCVSitePrepTxt As String = calc.dtblCVSitePrep.Rows.Find(calc.CVSitePrep)("DisplayID")
                Dim CCVSoilConditionTxt As String = calc.dtblCVSoilCondition.Rows.Find(calc.CVSoilCondition)("DisplayID")
                Dim CCVWeedCoverTxt As String = calc.dtblCVWeedCover.Rows.Find(calc.CVWeedCover)("DisplayID")

                CVType = "Mechanically Prepared Woodland Sites"
                CVComment = vbCrLf _
                    & "Site Preparation: " & CCVSitePrepTxt & vbCrLf _
                    & "Mulch Cover (%): " & calc.CVMulchCover.ToString & "%" & vbCrLf _
                    & "Soil Condition: " & CCVSoilConditionTxt & vbCrLf _
                    & "Weed Cover: " & CCVWeedCoverTxt

                If TextBox_CValueMech.Text.Trim = "" Then Throw New Exception("C Value cannot be empty!")
                CCalc = CDbl(TextBox_CValueMech.Text)
            ElseIf RadioButton_CValueConstrMulch.Checked Then
                ' Mulch type and rate are resolved to display text through `calc`'s lookup tables,
                ' keyed by the stored codes.
                Dim CTypeOfMulchTxt As String = calc.dtblCTypeofMulch.Rows.Find(calc.CVTypeOfMulch)("DisplayID")
                Dim CMulchRateTxt As String = calc.dtblCMulchRate.Rows.Find(calc.CVMulchRate)("DisplayID")

                CVType = "Constrution Slopes - Mulching"
                CVComment = vbCrLf & "Type of mulch: " & CTypeOfMulchTxt & vbCrLf _
                    & "Mulch Rate: " & CMulchRateTxt & vbCrLf _
                    & "Land slope percent: " & calc.CVSlopePercent & IIf(calc.CVSlopePercent <> "all", "%", "") & vbCrLf _
                    & "Length Limit: " & calc.CVLengthLimit

                If TextBox_CValueConstrMulch.Text.Trim = "" Then Throw New Exception("C Value cannot be empty!")
                CCalc = CDbl(TextBox_CValueConstrMulch.Text)
            End If
            ' Negative C is always rejected. Zero is accepted only for the permanent pasture
            ' method, so the pasture C can legitimately be 0 while every other method needs a
            ' positive value.
            If CCalc < 0 Then Throw New Exception("C Value cannot be negative !")
            If CCalc = 0 And RadioButton_CValuePermPasture.Checked = False Then Throw New Exception("C Value cannot be 0 !")

            'P Value
            If RadioButton_PValue.Checked Then
                PVType = "Predefined"
                PVComment = ""
                If TextBox_PValue1.Text.Trim = "" Then Throw New Exception("P Value cannot be empty!")
                PCalc = CDbl(TextBox_PValue1.Text)
            ElseIf RadioButton_PValueCalculated.Checked Then
                PVType = "Calculated Value"
                ' The comment starts with a line break, then gets one line per practice row.
                PVComment = vbCrLf
                Dim i As Integer = 0
                ' Reuses `dr` to walk the practice rows, numbering them P1, P2, … in row order.
                For Each dr In calc.dtblPValues.Rows
                    i += 1
                    ' A row of type "Other" shows only its comment text. Any other type shows the
                    ' type, followed by " - comment" when the comment is not blank, then the row's
                    ' P value.
                    PVComment &= " Type: " & IIf(dr("PType").ToString.Trim = "Other", dr("PComment").ToString, dr("PType").ToString & IIf(dr("PComment").ToString.Trim = "", "", " - " & dr("PComment").ToString.Trim)) _
                             & "   P" & i.ToString & " = " & dr("PValue").ToString & vbCrLf
                Next
                If TextBox_PValueCalc.Text.Trim = "" Then Throw New Exception("P Value cannot be empty!")
                ' Unlike LS, the calculated P is parsed from its text box rather than read from
                ' `calc`.
                PCalc = CDbl(TextBox_PValueCalc.Text)
            End If

            'Can not be 0 (or negative)
            If PCalc <= 0 Then Throw New Exception("P Value cannot be 0 !")

        Catch ex As Exception
            err = ex.Message
        End Try

        ' An empty string tells the caller that all five factor values and their descriptions were
        ' set.
        Return err
    End Function

End Class
