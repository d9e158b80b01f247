Imports System.IO

Public Class SingleSiteTests
    <Fact>
    Public Sub KFromTexturalClassificationCode()
        Using f = LoadMainForm()
            f.RadioButton_KValueCode.Checked = True
            ' Texture code 7 with organic matter code 1 gives 0.045, and code 3 gives 0.04;
            ' selection alone refreshes TextBox_KValue2.
            f.ComboBox_TextureClass.SelectedValue = "7"
            f.ComboBox_PctOM.SelectedValue = "1"
            Assert.Equal("0.045", f.TextBox_KValue2.Text)
            f.ComboBox_PctOM.SelectedValue = "3"
            Assert.Equal("0.04", f.TextBox_KValue2.Text)
            ' Sand: less organic matter gives the higher K
            f.ComboBox_TextureClass.SelectedValue = "11"
            f.ComboBox_PctOM.SelectedValue = "1"
            Assert.Equal("0.003", f.TextBox_KValue2.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Chooses the calculated K option, sets silt, sand and organic matter, fixes the two code
    ''' combos at 2 and 3, and clicks calculate. CheckedMistakes later edits these inputs without
    ''' clicking again.
    ''' </summary>
    Private Shared Sub RefreshK(f As Form_Main, silt As Decimal, sand As Decimal, om As Decimal)
        f.RadioButton_KValueCalculated.Checked = True
        f.NumericUpDown_PctSilt.Value = silt
        f.NumericUpDown_PctSand.Value = sand
        f.NumericUpDown_PctOM.Value = om
        f.ComboBox_SSCode.SelectedValue = "2"
        f.ComboBox_PPCode.SelectedValue = "3"
        f.Button_KVCalc.PerformClick()
    End Sub

    <Fact>
    Public Sub KCalculatedAndTheOrganicMatterLimit()
        Using f = LoadMainForm()
            RefreshK(f, 40, 30, 2)
            ' 40 percent silt, 30 percent sand and 2 percent organic matter give K 0.024, with the
            ' limit label hidden.
            Assert.Equal("0.024", f.TextBox_KValue3.Text)
            Assert.False(f.Label_OMLimit.Visible)
            RefreshK(f, 40, 30, 6)
            ' Raising organic matter to 6 percent must make the limit label visible.
            Assert.True(f.Label_OMLimit.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub LSCalculatedInterpolatesTheTable()
        Using f = LoadMainForm()
            f.NumericUpDown_SlopeLength.Value = 20
            f.NumericUpDown_SlopeSteepness.Value = 5.5D
            f.ComboBox_RillRatio.SelectedValue = "1"
            f.Button_LSCalc.PerformClick()
            ' A 20 m slope at 5.5 percent with ratio 1 gives 0.592.
            Assert.Equal("0.592", f.TextBox_LSValue2.Text)
            ' High ratio, 20 m lies halfway between the 15 m and 25 m columns: (0.84 + 1.19) / 2
            f.NumericUpDown_SlopeSteepness.Value = 10
            f.ComboBox_RillRatio.SelectedValue = "2"
            f.Button_LSCalc.PerformClick()
            Assert.Equal("1.015", f.TextBox_LSValue2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CFromGeneralizedAgriculture()
        Using f = LoadMainForm()
            f.RadioButton_CValueAgriculture.Checked = True
            ' Crop 2 with tillage 3 gives 0.07, again without a calculate click.
            f.ComboBox_FieldCrop.SelectedValue = 2
            f.ComboBox_TillType.SelectedValue = 3
            Assert.Equal("0.07", f.TextBox_CValueAgriculture.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Picks the practice type, types its P factor and clicks Add, which appends one row to the P
    ''' grid.
    ''' </summary>
    Private Shared Sub AddPractice(f As Form_Main, type As String, value As String)
        f.ComboBox_PValueType.SelectedItem = type
        f.TextBox_PValueAdd.Text = value
        f.Button_PValueAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub PCalculatedIsTheProductOfItsRows()
        Using f = LoadMainForm()
            f.RadioButton_PValueCalculated.Checked = True
            AddPractice(f, "Contour farming", "0.5")
            AddPractice(f, "Terracing", "0.6")
            ' The calculated P is the product of the rows: 0.5 x 0.6 = 0.3.
            Assert.Equal("0.3", f.TextBox_PValueCalc.Text)
            f.DataGridView_PValue.Rows(0).Selected = True
            f.Button_PValueDelete.PerformClick()
            Assert.Equal("0.6", f.TextBox_PValueCalc.Text)
            ' Deleting the selected first row leaves 0.6, and the backing dtblPValues must also
            ' drop to one row.
            Assert.Equal(1, f.calc.dtblPValues.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PRowOutsideZeroToOneIsRefused()
        Using f = LoadMainForm()
            f.RadioButton_PValueCalculated.Checked = True
            ' MessageFrom captures and closes the message box. A factor of 1.5 is refused, and no
            ' row is added to the table.
            Assert.Equal("Incorrect P Value!", MessageFrom(Sub() AddPractice(f, "Terracing", "1.5")))
            Assert.Equal(0, f.calc.dtblPValues.Rows.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Fills the predefined R, K, LS, C and P boxes; their product is 1000 x 0.04 x 1.2 x 0.25 x
    ''' 0.5 = 6, which falls in class 2 Low.
    ''' </summary>
    Private Shared Sub FillPredefined(f As Form_Main)
        f.TextBox_RValue1.Text = "1000"
        f.TextBox_KValue1.Text = "0.04"
        f.RadioButton_LSValue.Checked = True
        f.TextBox_LSValue1.Text = "1.2"
        f.TextBox_CValue1.Text = "0.25"
        f.TextBox_PValue1.Text = "0.5"
    End Sub

    <Fact>
    Public Sub GoWritesTheReportAndSaveWritesItToText()
        Using f = LoadMainForm()
            FillPredefined(f)
            f.Button_Go.PerformClick()
            Dim report = f.RichTextBox_Output.Text
            ' Carriage returns are stripped so that the two-line match holds whether the control
            ' ends its lines in CR LF or LF.
            Assert.Contains("R Value - Predefined" & vbLf & "R Value = 1000", report.Replace(vbCr, ""))
            Assert.Contains("A = 1000 * 0.04 * 1.2 * 0.25 * 0.5", report)
            Assert.Contains("A = 6 tonnes/hectare/year", report)
            Assert.Contains("Soil Erosion Class: 2 Low", report)
            Dim fileName = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
            ' Saving as plain text and reading the file back checks that the report text survives
            ' the export.
            f.RichTextBox_Output.SaveFile(fileName, RichTextBoxStreamType.PlainText)
            Assert.Contains("A = 6 tonnes/hectare/year", File.ReadAllText(fileName))
        End Using
    End Sub

    ''' <summary>
    ''' The checks run in order on one form, so each step inherits the inputs left by the previous
    ''' one.
    ''' </summary>
    <Fact>
    Public Sub CheckedMistakes()
        Using f = LoadMainForm()
            FillPredefined(f)
            f.TextBox_RValue1.Text = ""
            Assert.Equal("R Value cannot be empty!", CallPrivate(f, "GetData"))

            RefreshK(f, 40, 30, 2)
            f.NumericUpDown_PctSand.Value = 35
            ' K was calculated at 30 percent sand; changing sand to 35 without recalculating must
            ' make CheckInput ask for a refresh.
            Assert.Equal("Please refresh K value!", CallPrivate(f, "CheckInput"))

            f.NumericUpDown_PctSilt.Value = 70
            ' 70 percent silt plus 35 percent sand makes 105, which CollectDataK rejects as over
            ' 100.
            Assert.Equal("Incorrect percent of silt and sand values! Total is greater than 100!", CallPrivate(f, "CollectDataK"))

            f.TextBox_PValue1.Text = "0"
            f.TextBox_RValue1.Text = "1000"
            f.RadioButton_KValue.Checked = True
            ' R is restored and K switched back to the predefined 0.04, so the silt and sand error
            ' is out of the way and GetData reports the zero P.
            Assert.Equal("P Value cannot be 0 !", CallPrivate(f, "GetData"))
        End Using
    End Sub
End Class
