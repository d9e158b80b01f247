Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' R value A/B path: set township 1, range 1, meridian W4, with or without the winter part, then
''' calculate. With this the text box shows 520 or 610 respectively, and township 99 shows 0.
''' </summary>
Public Class DatabaseTests
    ''' <summary>
    ''' Selects the geographic R option, fills township, range 1 and meridian W4, and sets the
    ''' winter flag before clicking calculate, so TextBox_RValueAB holds the looked-up R.
    ''' GoUsesDatabaseRAndC relies on it to feed R into the report.
    ''' </summary>
    Private Shared Sub RefreshRValueAB(f As Form_Main, twp As String, winterAdj As Boolean)
        f.RadioButton_RValueAB.Checked = True
        f.TextBox_TWP.Text = twp
        f.TextBox_RGE.Text = "1"
        f.ComboBox_Meridian.SelectedItem = "W4"
        f.CheckBox_RWntrAdj.Checked = winterAdj
        f.Button_RCalcAB.PerformClick()
    End Sub

    <Fact>
    Public Sub GeoBasedRValueAddsTheWinterPartOnlyWhenAsked()
        Using f = LoadMainForm()
            RefreshRValueAB(f, "1", False)
            Assert.Equal("520", f.TextBox_RValueAB.Text)
            RefreshRValueAB(f, "1", True)
            ' The same township with the winter part gives 610 against 520 without it, so here the
            ' adjustment adds 90.
            Assert.Equal("610", f.TextBox_RValueAB.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TownshipWithoutRowGivesZeroThatGoRefuses()
        Using f = LoadMainForm()
            RefreshRValueAB(f, "99", False)
            Assert.Equal("0", f.TextBox_RValueAB.Text)
            ' CallPrivate runs the private GetData by reflection. A township with no table row
            ' leaves R at 0, and GetData must return this message rather than an empty string.
            Assert.Equal("R Value cannot be 0 !", CallPrivate(f, "GetData"))
        End Using
    End Sub

    <Fact>
    Public Sub PermanentPastureReadsTabledCoverAndAveragesBetweenRows()
        Using f = LoadMainForm()
            f.RadioButton_CValuePermPasture.Checked = True
            f.ComboBox_CVegCanopyType.SelectedValue = "NC"
            f.ComboBox_CGroundCoverType.SelectedValue = "G"
            f.ComboBox_CPercentGroundCover.SelectedValue = 40
            ' Canopy NC, ground cover G and 40 percent cover give 0.1.
            f.Button_CValuePermPastureCalc.PerformClick()
            Assert.Equal("0.1", f.TextBox_CValuePermPasture.Text)
            f.ComboBox_CPercentGroundCover.SelectedValue = 30
            f.Button_CValuePermPastureCalc.PerformClick()
            ' 30 percent cover is expected at 0.15; the test name puts this down to averaging
            ' between table rows.
            Assert.Equal("0.15", f.TextBox_CValuePermPasture.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UndisturbedForestIsRoundedToTheDigitsOfItsRange()
        Using f = LoadMainForm()
            f.RadioButton_CValueUndForestLand.Checked = True
            ' No button is clicked, so choosing canopy and duff cover alone must refresh
            ' TextBox_CValueForest.
            f.ComboBox_CVCanopyCover.SelectedValue = 90
            f.ComboBox_CVDuffCover.SelectedValue = 95
            ' 0.0001 + 0.46 x (0.001 - 0.0001) = 0.000514, rounded to range 1's four digits
            Assert.Equal("0.0005", f.TextBox_CValueForest.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MechanicallyPreparedWoodlandLooksUpItsFourCodes()
        Using f = LoadMainForm()
            SelectMechPrep(f)
            Assert.Equal("0.1", f.TextBox_CValueMech.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Picks one fixed combination of the four mechanical preparation codes and clicks calculate,
    ''' which yields C = 0.1. GoUsesDatabaseRAndC reuses it for the C in its report.
    ''' </summary>
    Private Shared Sub SelectMechPrep(f As Form_Main)
        f.RadioButton_CValueMech.Checked = True
        f.ComboBox_CVSitePrep.SelectedValue = "Burned"
        f.ComboBox_CVMulchCover.SelectedValue = 20
        f.ComboBox_CVSoilCondition.SelectedValue = "Good"
        f.ComboBox_CVWeedCover.SelectedValue = "WC"
        f.Button_CValueMech.PerformClick()
    End Sub

    <Fact>
    Public Sub ConstructionMulchGivesCAndLengthLimit()
        Using f = LoadMainForm()
            ' Like the forest case, the construction mulch result updates on selection alone, with
            ' no calculate button pressed.
            f.RadioButton_CValueConstrMulch.Checked = True
            f.ComboBox_CTypeOfMulch.SelectedValue = "straw"
            f.ComboBox_CMulchRate.SelectedValue = 2.0
            f.ComboBox_CLandSlopePercent.SelectedValue = 30
            Assert.Equal("0.17", f.TextBox_CValueConstrMulch.Text)
            Assert.Equal("50 feet - 15 meters", f.TextBox_LengthLimitConstrMulch.Text)
            f.ComboBox_CTypeOfMulch.SelectedValue = "none"
            f.ComboBox_CMulchRate.SelectedValue = 0.0
            f.ComboBox_CLandSlopePercent.SelectedValue = 0
            ' With no mulch and 0 slope, C is 1 and the length limit shows dashes in place of both
            ' numbers.
            Assert.Equal("1", f.TextBox_CValueConstrMulch.Text)
            Assert.Equal("- feet - - meters", f.TextBox_LengthLimitConstrMulch.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AFailedLookupStillClosesTheConnection()
        ' A copy of the database where forest C1 is NULL and three C tables are missing
        Dim dir = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
        ' The database is copied into a fresh temporary Data folder so the damage below never
        ' touches the copy other tests read.
        Directory.CreateDirectory(Path.Combine(dir, "Data"))
        File.Copy("Data/soildata.db3", Path.Combine(dir, "Data/soildata.db3"))
        Using db As New SQLiteConnection("Data Source=" & Path.Combine(dir, "Data/soildata.db3"))
            db.Open()
            Using cmd = db.CreateCommand
                ' Nulling forest C1 and dropping three tables makes each of the four C lookups
                ' fail on this copy.
                cmd.CommandText = "UPDATE CValuesUndForestLand SET C1 = NULL; DROP TABLE CValuesPermPasture; " _
                    & "DROP TABLE CValuesMechPrep; DROP TABLE CValuesMulch"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim workDir = Environment.CurrentDirectory
        ' Switching the working directory makes the relative path Data/soildata.db3 resolve to the
        ' damaged copy.
        Environment.CurrentDirectory = dir
        Try
            Dim calc As New ClassCalc With {.TWP = 1, .RGE = 1, .MER = "W4", .CVTypeOfMulch = "none", .CVSlopePercent = "0"}
            calc.InitCLandSlopePercentTable("none")
            Dim lookups As Func(Of String)() = {Function() calc.GetCValueForest(90, 95, 1),
                AddressOf calc.GetCValuePermPasture, AddressOf calc.GetCValueMechPrep, AddressOf calc.GetCValueConstrMulch}
            ' After each failing lookup returns a non-empty message, an R lookup on the same
            ' object must still succeed with 520. The test name takes this as proof that the
            ' failed lookup closed its connection.
            For Each lookup In lookups
                Assert.NotEqual("", lookup())
                Assert.Equal("", calc.GetRValueAB())
                Assert.Equal(520.0, calc.RValue)
            Next
        Finally
            ' The working directory is restored before the delete, so later tests find Data in the
            ' output folder again and the temporary folder is no longer current when it is
            ' removed.
            Environment.CurrentDirectory = workDir
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a two-segment slope with rill ratio 1 and both lengths 100, asserts that no error
    ''' message comes back, and returns the computed LS.
    ''' </summary>
    Private Shared Function IrregularSlopeLS(upper As Double, lower As Double) As Double
        Dim calc As New ClassCalc With {.IrregularSlopeRillRatio = 1, .NumOfSegments = 2,
            .SlopeSteepness1 = upper, .SlopeSteepness2 = lower, .SlopeLength1 = 100, .SlopeLength2 = 100}
        Assert.Equal("", calc.GetLSValue_IrrgularSlope())
        Return calc.LS_RUSLE_FAC
    End Function

    <Fact>
    Public Sub IrregularSlopeMatchesUniformSlopeAndWeighsTheLowerSegmentMore()
        Dim uniform As New ClassCalc With {.SlopeRillRatio = 1, .SlopeSteepness = 5, .SlopeLength = 100}
        Assert.Equal("", uniform.GetLSValue_RUSLE_FAC())
        ' Two equal 5 percent segments must come within 0.01 of a single uniform 5 percent slope
        ' of length 100.
        Assert.InRange(IrregularSlopeLS(5, 5), uniform.LS_RUSLE_FAC - 0.01, uniform.LS_RUSLE_FAC + 0.01)
        ' Putting the steep segment at the bottom must give a larger LS than putting it at the
        ' top.
        Assert.True(IrregularSlopeLS(2, 10) > IrregularSlopeLS(10, 2))
    End Sub

    <Fact>
    Public Sub GoUsesDatabaseRAndC()
        Using f = LoadMainForm()
            RefreshRValueAB(f, "1", False)
            SelectMechPrep(f)
            f.TextBox_KValue1.Text = "0.04"
            f.RadioButton_LSValue.Checked = True
            f.TextBox_LSValue1.Text = "1.2"
            ' R 520 from township 1, K 0.04, LS 1.2 and C 0.1 multiply to 520 x 0.04 x 1.2 x 0.1 =
            ' 2.496. The trailing 1 is P, which this test never sets.
            f.Button_Go.PerformClick()
            Assert.Contains("Legal Description: 1 - 1 - W4", f.RichTextBox_Output.Text)
            Assert.Contains("A = 520 * 0.04 * 1.2 * 0.1 * 1", f.RichTextBox_Output.Text)
            Assert.Contains("A = 2.496 tonnes/hectare/year", f.RichTextBox_Output.Text)
            Assert.Contains("Soil Erosion Class: 1 Very Low", f.RichTextBox_Output.Text)
        End Using
    End Sub
End Class
