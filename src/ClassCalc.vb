' Computes the factors of a soil erosion estimate: R from a SQLite table keyed by township, range
' and meridian; K from a soil texture formula; LS from formulas or from interpolation in embedded
' tables; C from several lookups; and P as the product of rows the user adds. Callers set the
' public input fields, call a Get method, and then read results from public output fields. Each
' Get method returns an empty string on success or the exception message on failure. The Init
' methods build DataTables that pair a ValueID key with display text, and those keys are exactly
' the inputs the lookups expect. For example, the mulch type limits the rate list, and the rate
' limits the slope percent list. All database work goes through one connection that each call
' opens and closes, so calls on one instance must not overlap.
Imports System.Data.SQLite

''' <summary>
''' Every method reads and writes the shared fields and the single connection, so two calls on one
''' instance must not run at the same time.
''' </summary>
Public Class ClassCalc

    ''' <summary>
    ''' Opened at the start of each database method and closed in its Finally block, so it is closed
    ''' between calls. The relative path resolves against the process working directory.
    ''' </summary>
    Private con As New SQLiteConnection("Data Source=Data/soildata.db3")

    ''' <summary>
    ''' Location keys for GetRValueAB. All three must match the same RValuesAB row.
    ''' </summary>
    Public TWP, RGE As Integer
    Public MER As String
    ''' <summary>
    ''' When True, GetRValueAB also reads RSValue and adds it to the main value. When False, RSValue
    ''' is set to 0.
    ''' </summary>
    Public WinterAdj As Boolean
    ''' <summary>
    ''' Outputs of GetRValueAB: RMainValue and RSValue are each rounded to a multiple of 5, and
    ''' RValue is their sum.
    ''' </summary>
    Public RValue, RMainValue, RSValue As Double
    ''' <summary>
    ''' Inputs to GetKValue, used directly as percentages, so 40 means 40 percent silt. The formula
    ''' branches at silt 68 and caps organic matter at 4.
    ''' </summary>
    Public PctSilt, PctSand, PctOM As Double
    ''' <summary>
    ''' Integer codes that GetKValue shifts by fixed offsets. SSCode adds 3.25 per step away from 2,
    ''' and PPCode adds 2.5 per step away from 3, so SSCode 2 with PPCode 3 adds nothing.
    ''' </summary>
    Public SSCode, PPCode As Integer
    ''' <summary>
    ''' Fixed multiplier applied in the last step of GetKValue, just before rounding.
    ''' </summary>
    Private KSI As Double = 0.1317
    ''' <summary>
    ''' Result of GetKValue, rounded to three decimals.
    ''' </summary>
    Public KValue As Double
    ''' <summary>
    ''' SlopeLength and SlopeSteepness (a percent rise) are the inputs to both LS routines, and
    ''' GetLSValue_RUSLE derives the two angle fields from them. GetLSValue_IrrgularSlope overwrites
    ''' SlopeLength and SlopeSteepness with each segment in turn.
    ''' </summary>
    Public SlopeLength, SlopeAngleDeg, SlopeAngleRad, SlopeSteepness As Double
    ''' <summary>
    ''' Selects the exponent rule in GetLSValue_RUSLE and the table in GetLSValue_RUSLE_FAC. Values
    ''' 0, 1, 2 and 3 map to the RI, RII, RIII and RN tables; any other value makes the table method
    ''' fail.
    ''' </summary>
    Public SlopeRillRatio As Integer
    ''' <summary>
    ''' SlopeM, L_RUSLE, S_RUSLE and LS_RUSLE are written by GetLSValue_RUSLE. LS_RUSLE_FAC is
    ''' written by both table-based methods, so the irregular-slope method replaces a single-slope
    ''' result.
    ''' </summary>
    Public SlopeM, LS_USLE, LS_RUSLE, L_RUSLE, S_RUSLE, LS_RUSLE_FAC As Double

    ''' <summary>
    ''' Ratio computed from the slope angle in GetLSValue_RUSLE. The exponent SlopeM is derived from
    ''' it when the rill ratio is 0 to 2.
    ''' </summary>
    Public SlopeBetta As Double
    ''' <summary>
    ''' Per-segment inputs for GetLSValue_IrrgularSlope, numbered from the first segment. Segments 1
    ''' and 2 are always read; higher ones only when NumOfSegments reaches them.
    ''' </summary>
    Public SlopeLength1, SlopeLength2, SlopeLength3 As Double
    Public SlopeLength4, SlopeLength5 As Double
    Public SlopeSteepness1, SlopeSteepness2, SlopeSteepness3 As Double
    Public SlopeSteepness4, SlopeSteepness5 As Double
    ''' <summary>
    ''' Copied into SlopeRillRatio at the start of GetLSValue_IrrgularSlope, so it replaces any
    ''' value set for the single-slope methods.
    ''' </summary>
    Public IrregularSlopeRillRatio As Integer
    ''' <summary>
    ''' Segment count. A value of 2 to 5 gives a nonzero result. It also keys the
    ''' LSValuesIrregSlopes lookup and is the divisor of the final sum.
    ''' </summary>
    Public NumOfSegments As Integer
    ''' <summary>
    ''' Per-segment outputs. LS_Value comes from the table interpolation, LS_MValue is the exponent
    ''' from LSdataMValues, and LS_SLF is the segment factor from LSValuesIrregSlopes.
    ''' </summary>
    Public LS_Value1, LS_Value2, LS_Value3, LS_Value4, LS_Value5 As Double
    Public LS_MValue1, LS_MValue2, LS_MValue3, LS_MValue4, LS_MValue5 As Double
    Public LS_SLF1, LS_SLF2, LS_SLF3, LS_SLF4, LS_SLF5 As Double
    Public LS_IrregularSlope As Double

    ''' <summary>
    ''' Label set by GetSoilErosionClass from a computed loss value.
    ''' </summary>
    Public SoilErrosionClass As String = ""

    ''' <summary>
    ''' Lookup lists filled by the Init methods. The code or ValueID column carries what the
    ''' calculations use, and the name or DisplayID column carries the text to show.
    ''' </summary>
    Public dtblFieldCrop As New DataTable
    Public dtblTillType As New DataTable
    Public dtblCValuesAgriculture As New DataTable
    Public dtblPValues As New DataTable

    ''' <summary>
    ''' Selections for GetCValueMechPrep, one per key column of CValuesMechPrep. CValue is the
    ''' single C output that every GetCValue method writes, so the most recent call wins.
    ''' </summary>
    Public dtblCVSitePrep As New DataTable
    Public dtblCVMulchCover As New DataTable
    Public dtblCVSoilCondition As New DataTable
    Public dtblCVWeedCover As New DataTable
    Public CVSitePrep As String
    Public CVMulchCover As Integer
    Public CVSoilCondition As String
    Public CVWeedCover As String
    Public CValue As Double

    ''' <summary>
    ''' Tables and selections for the forest and permanent-pasture C value methods. The pasture
    ''' method reads the four C fields below; the forest method takes its inputs as arguments.
    ''' </summary>
    Public dtblCVUndForestLand As New DataTable
    Public dtblCVCanopyCover As New DataTable
    Public dtblCVDuffCover As New DataTable
    Public dtblCVegCanopyType As New DataTable
    Public dtblCPercentVegCanopyCover As New DataTable
    Public dtblCGroundCoverType As New DataTable
    Public dtblCPercentGroundCover As New DataTable
    ''' <summary>
    ''' Inputs of GetCValuePermPasture. CPercentGroundCover may fall between the stored steps, and
    ''' is then averaged from its neighbours.
    ''' </summary>
    Public CVegCanopyType As String
    Public CPercentVegCanopyCover As Integer
    Public CGroundCoverType As String
    Public CPercentGroundCover As Integer

    ''' <summary>
    ''' Tables and selections for GetCValueConstrMulch. CVTypeOfMulch, CVMulchRate and
    ''' CVSlopePercent are inputs; CVSlopeRange and CVLengthLimit are outputs.
    ''' </summary>
    Public dtblCTypeofMulch As New DataTable
    Public dtblCMulchRate As New DataTable
    Public dtblCLandSlopePercent As New DataTable
    Public CVTypeOfMulch As String
    Public CVMulchRate As String
    Public CVSlopePercent As String
    Public CVSlopeRange As String
    Public CVLengthLimit As String

    ''' <summary>
    ''' Reads the main value and, if WinterAdj is set, the winter value for the location. Rounds
    ''' each to the nearest multiple of 5 and adds them; for example 37 and 13 give 35 + 15 = 50.
    ''' Math.Round rounds halves to even, so 12.5 (2.5 fives) becomes 10 while 17.5 (3.5 fives)
    ''' becomes 20. If an error occurs part way, fields assigned before it keep their new values.
    ''' </summary>
    Public Function GetRValueAB() As String
        Dim sError As String = ""

        Try
            con.Open()
            Dim cmd As SQLiteCommand = con.CreateCommand()
            ' The parameters are added once and reused by both queries, which differ only in the
            ' selected column.
            cmd.Parameters.Add(New SQLiteParameter("@TWP", TWP))
            cmd.Parameters.Add(New SQLiteParameter("@RGE", RGE))
            cmd.Parameters.Add(New SQLiteParameter("@Meridian", MER))

            cmd.CommandText = "SELECT RValue FROM RValuesAB WHERE TWP=@TWP AND RGE=@RGE AND Meridian=@Meridian"
            ' A location with no row makes ExecuteScalar return Nothing, which converts to 0 here.
            RMainValue = cmd.ExecuteScalar()

            If WinterAdj Then
                cmd.CommandText = "SELECT RSValue FROM RValuesAB WHERE TWP=@TWP AND RGE=@RGE AND Meridian=@Meridian"
                RSValue = cmd.ExecuteScalar()

            Else
                RSValue = 0

            End If

            ' Both parts are rounded separately before adding, so the sum is always a multiple of
            ' 5.
            RMainValue = Math.Round((RMainValue / 5), 0) * 5
            RSValue = Math.Round((RSValue / 5), 0) * 5
            RValue = RMainValue + RSValue
        Catch ex As Exception
            sError = ex.Message
        Finally
            ' Runs after errors too, so the next call can open the connection again. Open on a
            ' connection that is already open would throw.
            con.Close()
        End Try

        Return sError
    End Function

    ''' <summary>
    ''' Turns the chosen slope percent into a range key using dtblCLandSlopePercent. Then reads the
    ''' C value and a text length limit for the mulch type, rate and range.
    ''' InitCLandSlopePercentTable must have been called with the same type and rate, because that
    ''' table holds the percent-to-range mapping; for example, straw at a 12 percent slope gives
    ''' range "11-15".
    ''' </summary>
    Public Function GetCValueConstrMulch() As String
        Dim sError As String = ""

        Try
            ' CInt throws on non-numeric text. A percent not in the table makes Find return
            ' Nothing, and indexing that throws. In both cases the message is returned and CValue
            ' keeps its old value.
            CVSlopeRange = dtblCLandSlopePercent.Rows.Find(CInt(CVSlopePercent))("KeyValue")

            con.Open()
            Dim cmd As SQLiteCommand = con.CreateCommand()


            ' The parameters added next serve both this query and the length-limit query that
            ' follows.
            cmd.CommandText = "SELECT CValue FROM CValuesMulch WHERE MulchType=@MulchType AND MulchRate=@MulchRate AND LandSlope=@LandSlope "
            cmd.Parameters.Add(New SQLiteParameter("@MulchType", CVTypeOfMulch))
            cmd.Parameters.Add(New SQLiteParameter("@MulchRate", CVMulchRate))
            cmd.Parameters.Add(New SQLiteParameter("@LandSlope", CVSlopeRange))
            CValue = cmd.ExecuteScalar()

            ' Same parameters as before. The || operator joins the two length columns and fixed
            ' words into one display string.
            cmd.CommandText = "SELECT LengthLimitFt || ' feet - ' || LengthLimitM || ' meters' FROM CValuesMulch WHERE MulchType=@MulchType AND MulchRate=@MulchRate AND LandSlope=@LandSlope "
            CVLengthLimit = cmd.ExecuteScalar()

        Catch ex As Exception
            sError = ex.Message
        Finally
            con.Close()
        End Try


        Return sError
    End Function

    ''' <summary>
    ''' Rebuilds the slope percent list for a mulch type and rate. Each allowed integer percent
    ''' becomes a row whose KeyValue is the range passed as LandSlope to CValuesMulch. A blank type
    ''' gives one empty row, and "none" gives one "all" row. Straw splits into seven bands, while
    ''' stone and chips use coarser ones. Type names are compared exactly after trimming, so
    ''' capitalised names match no branch and leave the table empty.
    ''' </summary>
    Public Sub InitCLandSlopePercentTable(Optional tOfMulch As String = "", Optional mRate As Double = 0)

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        ' Replaced rather than cleared, so a control bound to the old instance has to be bound to
        ' the new one.
        dtblCLandSlopePercent.Dispose()
        dtblCLandSlopePercent = New DataTable()
        dtcol = dtblCLandSlopePercent.Columns.Add("ValueID", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCLandSlopePercent.Columns.Add("DisplayID", GetType(String))
        dtcol = dtblCLandSlopePercent.Columns.Add("KeyValue", GetType(String))
        dtblCLandSlopePercent.PrimaryKey = PrimaryKeyColumns

        Dim mrStart, mrEnd As Integer

        ' The ValueID 0 row is the placeholder used for blank and "none" types.
        If tOfMulch.Trim = "" Then

            dtrow = dtblCLandSlopePercent.NewRow()

            dtrow("ValueID") = 0
            dtrow("DisplayID") = ""
            dtrow("KeyValue") = ""

            dtblCLandSlopePercent.Rows.Add(dtrow)

        ElseIf tOfMulch.Trim = "none" Then

            dtrow = dtblCLandSlopePercent.NewRow()

            dtrow("ValueID") = 0
            dtrow("DisplayID") = "all"
            dtrow("KeyValue") = "all"

            dtblCLandSlopePercent.Rows.Add(dtrow)

        ElseIf tOfMulch.Trim = "straw" Then

            ' A straw rate other than 1, 1.5 or 2 leaves both bounds at 0, so the loop below adds
            ' a single row 0 keyed "1-5".
            If mRate = 1 Then
                mrStart = 1
                mrEnd = 10
            ElseIf mRate = 1.5 Then
                mrStart = 1
                mrEnd = 10
            ElseIf mRate = 2 Then
                mrStart = 1
                mrEnd = 50
            End If

            ' Rate 2 gives rows 1 to 50: percent 12 maps to "11-15", 30 to "26-33", and 34 to
            ' "34-50".
            For i = mrStart To mrEnd
                dtrow = dtblCLandSlopePercent.NewRow()

                dtrow("ValueID") = i
                dtrow("DisplayID") = i.ToString()

                If i <= 5 Then
                    dtrow("KeyValue") = "1-5"
                ElseIf i <= 10 Then
                    dtrow("KeyValue") = "6-10"
                ElseIf i <= 15 Then
                    dtrow("KeyValue") = "11-15"
                ElseIf i <= 20 Then
                    dtrow("KeyValue") = "16-20"
                ElseIf i <= 25 Then
                    dtrow("KeyValue") = "21-25"
                ElseIf i <= 33 Then
                    dtrow("KeyValue") = "26-33"
                Else
                    dtrow("KeyValue") = "34-50"

                End If

                dtblCLandSlopePercent.Rows.Add(dtrow)
            Next

        ElseIf tOfMulch.Trim = "stone" Then

            ' Stone has rows only for rates 135 and 240. Any other rate leaves the table with no
            ' rows.
            If mRate = 135 Then
                mrStart = 1
                mrEnd = 50

                For i = mrStart To mrEnd
                    dtrow = dtblCLandSlopePercent.NewRow()

                    dtrow("ValueID") = i
                    dtrow("DisplayID") = i.ToString()

                    If i <= 15 Then
                        dtrow("KeyValue") = "<16"
                    ElseIf i <= 20 Then
                        dtrow("KeyValue") = "16-20"
                    ElseIf i <= 33 Then
                        dtrow("KeyValue") = "21-33"
                    Else
                        dtrow("KeyValue") = "34-50"

                    End If

                    dtblCLandSlopePercent.Rows.Add(dtrow)
                Next

            ElseIf mRate = 240 Then
                mrStart = 1
                mrEnd = 50

                For i = mrStart To mrEnd
                    dtrow = dtblCLandSlopePercent.NewRow()

                    dtrow("ValueID") = i
                    dtrow("DisplayID") = i.ToString()
                    ' At rate 240, every percent up to 20 shares the range "<21".
                    If i <= 20 Then
                        dtrow("KeyValue") = "<21"
                    ElseIf i <= 33 Then
                        dtrow("KeyValue") = "21-33"
                    Else
                        dtrow("KeyValue") = "34-50"
                    End If

                    dtblCLandSlopePercent.Rows.Add(dtrow)
                Next
            End If
        ElseIf tOfMulch.Trim = "chips" Then

            ' The chips rate limits the steepest percent offered: 7 allows 1 to 20, 12 allows up
            ' to 33, and 25 allows up to 50. An unmatched rate yields the single row 0.
            If mRate = 7 Then
                mrStart = 1
                mrEnd = 20
            ElseIf mRate = 12 Then
                mrStart = 1
                mrEnd = 33
            ElseIf mRate = 25 Then
                mrStart = 1
                mrEnd = 50
            End If

            For i = mrStart To mrEnd
                dtrow = dtblCLandSlopePercent.NewRow()

                dtrow("ValueID") = i
                dtrow("DisplayID") = i.ToString()
                If i <= 15 Then
                    dtrow("KeyValue") = "<16"
                ElseIf i <= 20 Then
                    dtrow("KeyValue") = "16-20"
                ElseIf i <= 33 Then
                    dtrow("KeyValue") = "21-33"
                Else
                    dtrow("KeyValue") = "34-50"
                End If

                dtblCLandSlopePercent.Rows.Add(dtrow)
            Next
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the rate list for a mulch type. ValueID holds the rate in US tons per acre, which
    ''' is the value InitCLandSlopePercentTable expects as mRate. The key -1 marks the blank choice,
    ''' and "none" gets a single rate 0.
    ''' </summary>
    Public Sub InitCMulchRateTable(Optional tOfMulch As String = "")

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtblCMulchRate.Dispose()
        dtblCMulchRate = New DataTable()
        ' A Double key lets 1.5 be a rate. Rows.Find must be given the exact value.
        dtcol = dtblCMulchRate.Columns.Add("ValueID", GetType(Double))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCMulchRate.Columns.Add("DisplayID", GetType(String))
        dtblCMulchRate.PrimaryKey = PrimaryKeyColumns

        If tOfMulch.Trim = "" Then

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = -1
            dtrow("DisplayID") = ""

            dtblCMulchRate.Rows.Add(dtrow)

        ElseIf tOfMulch.Trim = "none" Then

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 0
            dtrow("DisplayID") = "0"

            dtblCMulchRate.Rows.Add(dtrow)

        ElseIf tOfMulch.Trim = "straw" Then


            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = -1
            dtrow("DisplayID") = ""

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 1
            dtrow("DisplayID") = "1 US ton/Acre - 2.24 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 1.5
            dtrow("DisplayID") = "1.5 US ton/Acre - 3.36 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 2
            dtrow("DisplayID") = "2 US ton/Acre - 4.48 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)


        ElseIf tOfMulch.Trim = "stone" Then

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = -1
            dtrow("DisplayID") = ""

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 135
            dtrow("DisplayID") = "135 US ton/Acre - 302.6 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 240
            dtrow("DisplayID") = "240 US ton/Acre - 538.0 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

        ElseIf tOfMulch.Trim = "chips" Then

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = -1
            dtrow("DisplayID") = ""

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 7
            dtrow("DisplayID") = "7 US ton/Acre - 15.7 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 12
            dtrow("DisplayID") = "12 US ton/Acre - 26.9 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

            dtrow = dtblCMulchRate.NewRow()

            dtrow("ValueID") = 25
            dtrow("DisplayID") = "25 US ton/Acre - 56.0 Tonne/Hectare"

            dtblCMulchRate.Rows.Add(dtrow)

        End If

    End Sub

    ''' <summary>
    ''' Fills the fixed mulch type list. Its ValueID strings are the exact names the two mulch Init
    ''' methods test for. Columns are added to the existing table, so a second call on the same
    ''' instance throws a duplicate column error.
    ''' </summary>
    Public Sub InitCTypeOfMulchTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCTypeofMulch.Columns.Add("ValueID", GetType(String))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCTypeofMulch.Columns.Add("DisplayID", GetType(String))
        dtblCTypeofMulch.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCTypeofMulch.NewRow()

        dtrow("ValueID") = ""
        dtrow("DisplayID") = ""

        dtblCTypeofMulch.Rows.Add(dtrow)

        dtrow = dtblCTypeofMulch.NewRow()

        dtrow("ValueID") = "none"
        dtrow("DisplayID") = "None"

        dtblCTypeofMulch.Rows.Add(dtrow)

        dtrow = dtblCTypeofMulch.NewRow()

        dtrow("ValueID") = "straw"
        dtrow("DisplayID") = "Straw or hay, tied down by anchoring and tacking equipment"

        dtblCTypeofMulch.Rows.Add(dtrow)

        dtrow = dtblCTypeofMulch.NewRow()

        dtrow("ValueID") = "stone"
        dtrow("DisplayID") = "Crushed stone, 1/4 to 1 1/2 inch (0.6 to 3.8 cm)"

        dtblCTypeofMulch.Rows.Add(dtrow)

        dtrow = dtblCTypeofMulch.NewRow()

        dtrow("ValueID") = "chips"
        dtrow("DisplayID") = "Wood chips"

        dtblCTypeofMulch.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Looks up the pasture C value for canopy type, canopy cover, ground cover type and ground
    ''' cover percent. Table rows exist only at 0, 20, 40, 60, 80 and 95 percent ground cover. Any
    ''' other percent takes the plain mean of the two neighbouring rows, not weighted by distance:
    ''' 30 averages the 20 and 40 rows, and 90 averages 80 and 95. On error, CValue is set to -1 and
    ''' the message is returned.
    ''' </summary>
    Public Function GetCValuePermPasture() As String
        Dim sError As String = ""

        Dim arrSSPercent As Integer() = {0, 20, 40, 60, 80, 95}
        Dim indexLoInterv, indexHiInterv As Integer
        Dim CValueLo, CValueHi As Double

        Try

            con.Open()
            Dim cmd As SQLiteCommand = con.CreateCommand()

            cmd.CommandText = "SELECT CValue FROM CValuesPermPasture WHERE CanopyType=@CanopyType AND PercentCover=@PercentCover AND GrassType=@GrassType AND SoilSurfacePercent=@SoilSurfacePercent "
            cmd.Parameters.Add(New SQLiteParameter("@CanopyType", CVegCanopyType))
            cmd.Parameters.Add(New SQLiteParameter("@PercentCover", CPercentVegCanopyCover))
            cmd.Parameters.Add(New SQLiteParameter("@GrassType", CGroundCoverType))
            cmd.Parameters.Add(New SQLiteParameter("@SoilSurfacePercent", CPercentGroundCover))

            ' Contains needs an exact integer match, so only the six stored steps skip averaging.
            If arrSSPercent.Contains(CPercentGroundCover) Then
                CValue = cmd.ExecuteScalar()

            Else
                indexLoInterv = 0
                indexHiInterv = 0

                ' The tests use strict inequalities. A percent outside 0 to 95 matches no
                ' interval, so both bounds stay 0 and both queries read the 0 row.
                For i = 0 To 4
                    If (CPercentGroundCover > arrSSPercent(i)) And (CPercentGroundCover < arrSSPercent(i + 1)) Then
                        indexLoInterv = arrSSPercent(i)
                        indexHiInterv = arrSSPercent(i + 1)
                        Exit For
                    End If
                Next

                ' The same command is reused; only the ground cover parameter changes between the
                ' two queries.
                cmd.Parameters("@SoilSurfacePercent").Value = indexLoInterv
                CValueLo = cmd.ExecuteScalar()

                cmd.Parameters("@SoilSurfacePercent").Value = indexHiInterv
                CValueHi = cmd.ExecuteScalar()

                ' For example, stored values 0.10 at 20 and 0.06 at 40 give 0.08 for 30.
                CValue = (CValueLo + CValueHi) / 2

            End If

        Catch ex As Exception
            CValue = -1

            sError = ex.Message
        Finally
            con.Close()
        End Try

        Return sError
    End Function

    ''' <summary>
    ''' Offers 0 to 90 in steps of 10, plus 95. The values 10, 30, 50, 70 and 90 have no stored row
    ''' and are averaged by GetCValuePermPasture. There is no blank row, so 0 is the first choice.
    ''' </summary>
    Public Sub InitCPercentGroundCover()
        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCPercentGroundCover.Columns.Add("ValueID", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCPercentGroundCover.Columns.Add("DisplayID", GetType(String))
        dtblCPercentGroundCover.PrimaryKey = PrimaryKeyColumns

        For i = 0 To 9
            dtrow = dtblCPercentGroundCover.NewRow()

            dtrow("ValueID") = i * 10
            dtrow("DisplayID") = (i * 10).ToString() & "%"

            dtblCPercentGroundCover.Rows.Add(dtrow)
        Next

        dtrow = dtblCPercentGroundCover.NewRow()
        dtrow("ValueID") = 95
        dtrow("DisplayID") = "95%+"

        dtblCPercentGroundCover.Rows.Add(dtrow)
    End Sub
    ''' <summary>
    ''' A blank row keyed 0, plus 25, 50 and 75. The key is passed as PercentCover to the pasture
    ''' query.
    ''' </summary>
    Public Sub InitCPercentVegCanopyCover()
        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCPercentVegCanopyCover.Columns.Add("ValueID", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCPercentVegCanopyCover.Columns.Add("DisplayID", GetType(String))
        dtblCPercentVegCanopyCover.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCPercentVegCanopyCover.NewRow()
        dtrow("ValueID") = 0
        dtrow("DisplayID") = ""

        dtblCPercentVegCanopyCover.Rows.Add(dtrow)

        dtrow = dtblCPercentVegCanopyCover.NewRow()
        dtrow("ValueID") = 25
        dtrow("DisplayID") = "25%"

        dtblCPercentVegCanopyCover.Rows.Add(dtrow)

        dtrow = dtblCPercentVegCanopyCover.NewRow()
        dtrow("ValueID") = 50
        dtrow("DisplayID") = "50%"

        dtblCPercentVegCanopyCover.Rows.Add(dtrow)

        dtrow = dtblCPercentVegCanopyCover.NewRow()
        dtrow("ValueID") = 75
        dtrow("DisplayID") = "75%"

        dtblCPercentVegCanopyCover.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' The ValueID letters are passed as GrassType to the pasture query.
    ''' </summary>
    Public Sub InitCGroundCoverTypeTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCGroundCoverType.Columns.Add("ValueID", GetType(String))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCGroundCoverType.Columns.Add("DisplayID", GetType(String))
        dtblCGroundCoverType.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCGroundCoverType.NewRow()

        dtrow("ValueID") = ""
        dtrow("DisplayID") = ""

        dtblCGroundCoverType.Rows.Add(dtrow)

        dtrow = dtblCGroundCoverType.NewRow()

        dtrow("ValueID") = "G"
        dtrow("DisplayID") = "G - grasses"

        dtblCGroundCoverType.Rows.Add(dtrow)

        dtrow = dtblCGroundCoverType.NewRow()

        dtrow("ValueID") = "W"
        dtrow("DisplayID") = "W - broadleef weeds"

        dtblCGroundCoverType.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' The ValueID strings are passed as CanopyType to the pasture query; the blank row is keyed by
    ''' an empty string.
    ''' </summary>
    Public Sub InitCVegCanopyTypeTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCVegCanopyType.Columns.Add("ValueID", GetType(String))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVegCanopyType.Columns.Add("DisplayID", GetType(String))
        dtblCVegCanopyType.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVegCanopyType.NewRow()

        dtrow("ValueID") = ""
        dtrow("DisplayID") = ""

        dtblCVegCanopyType.Rows.Add(dtrow)

        dtrow = dtblCVegCanopyType.NewRow()

        dtrow("ValueID") = "NC"
        dtrow("DisplayID") = "No appreciable canopy"

        dtblCVegCanopyType.Rows.Add(dtrow)

        dtrow = dtblCVegCanopyType.NewRow()

        dtrow("ValueID") = "20inch"
        dtrow("DisplayID") = "Tall weeds or short brush with avg. drop fall height of 20 inches (50 cm)"

        dtblCVegCanopyType.Rows.Add(dtrow)

        dtrow = dtblCVegCanopyType.NewRow()

        dtrow("ValueID") = "6ft"
        dtrow("DisplayID") = "Appr. brush or brushes, with avg. drop fall height of 6 1/2 feet (2 m)"

        dtblCVegCanopyType.Rows.Add(dtrow)

        dtrow = dtblCVegCanopyType.NewRow()

        dtrow("ValueID") = "13ft"
        dtrow("DisplayID") = "Trees, but no appr. low brush. Avg. drop fall height of 13 feet (4 m)"

        dtblCVegCanopyType.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Interpolates a forest C value between the range's C1 and C2. Canopy and duff percents each
    ''' become a fraction of the way from their maximum to their minimum. Canopy is weighted 0.4 and
    ''' duff 0.6, and the weighted sum scales C2 - C1. Example: canopy 85 in 100..75 is 0.6 of the
    ''' way and duff 95 in 100..90 is 0.5, so CValue = C1 + (0.24 + 0.30)(C2 - C1), rounded to
    ''' NDigits decimals.
    ''' </summary>
    Public Function GetCValueForest(cCover As Integer, dCover As Integer, rgID As Integer) As String
        Dim sError As String = ""

        Dim cValueCover1, cValueCover2 As Integer
        Dim dValueCover1, dValueCover2 As Integer
        Dim c1, c2 As Double
        Dim nDigits As Integer
        Dim reader As SQLiteDataReader = Nothing

        Try

            ' A 0 in any argument is the blank choice in the selection tables, so CValue becomes 0
            ' without a query.
            If (rgID = 0) Or (cCover = 0) Or (dCover = 0) Then
                CValue = 0
                ' Returning inside Try still runs Finally, which skips the reader that is still
                ' Nothing and closes the unopened connection without effect.
                Return sError
            End If

            con.Open()
            Dim forestCValue As Double
            Dim cmd As SQLiteCommand = con.CreateCommand()

            cmd.Parameters.Add(New SQLiteParameter("@RangeId", rgID))

            ' The columns are read by position below, so this column order must stay as it is.
            cmd.CommandText = "SELECT RangeId, CanopyMax, CanopyMin, DuffMax, DuffMin, C1, C2, NDigits FROM CValuesUndForestLand WHERE RangeId=@RangeId "
            reader = cmd.ExecuteReader()

            ' If several rows share the RangeId, the last one read supplies the bounds and
            ' coefficients.
            Do While reader.Read()
                cValueCover1 = reader.Item(1)
                cValueCover2 = reader.Item(2)
                dValueCover1 = reader.Item(3)
                dValueCover2 = reader.Item(4)
                c1 = reader.Item(5)
                c2 = reader.Item(6)
                nDigits = reader.Item(7)
            Loop

            ' The two weights sum to 1, so fractions of 0 for both covers give C1 and fractions of
            ' 1 for both give C2.
            Dim v As Double = 0.4
            Dim w As Double = 0.6

            forestCValue = c1 + v * (cValueCover1 - cCover) / (cValueCover1 - cValueCover2) * (c2 - c1) _
                + w * (dValueCover1 - dCover) / (dValueCover1 - dValueCover2) * (c2 - c1)

            ' NDigits comes from the data, so each range sets its own precision.
            CValue = Math.Round(forestCValue, nDigits)

        Catch ex As Exception
            sError = ex.Message
        Finally
            ' The reader is closed before the connection it reads from.
            If reader IsNot Nothing Then reader.Close()
            con.Close()
        End Try


        Return sError
    End Function

    ''' <summary>
    ''' Rebuilds the duff percent list for a canopy range ID. Range 1 offers 100, 95 and 90; range 2
    ''' offers 85, 80 and 75; range 3 offers 70 down to 40 in steps of 5. Any other ID gets only the
    ''' blank row 0. Each set lies within the duff bounds that GetCValueForest interpolates for that
    ''' range.
    ''' </summary>
    Public Sub InitCVDuffCoverTable(Optional ByVal rgID As Integer = 0)

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtblCVDuffCover.Dispose()
        dtblCVDuffCover = New DataTable()

        dtcol = dtblCVDuffCover.Columns.Add("ValueID", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVDuffCover.Columns.Add("DisplayID", GetType(String))
        dtblCVDuffCover.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVDuffCover.NewRow()

        dtrow("ValueID") = 0
        dtrow("DisplayID") = ""

        dtblCVDuffCover.Rows.Add(dtrow)

        Select Case rgID
            Case 1
                For i = 100 To 90 Step -5
                    dtrow = dtblCVDuffCover.NewRow()

                    dtrow("ValueID") = i
                    dtrow("DisplayID") = i.ToString() & "%"

                    dtblCVDuffCover.Rows.Add(dtrow)
                Next
            Case 2
                For i = 85 To 75 Step -5
                    dtrow = dtblCVDuffCover.NewRow()

                    dtrow("ValueID") = i
                    dtrow("DisplayID") = i.ToString() & "%"

                    dtblCVDuffCover.Rows.Add(dtrow)
                Next
            Case 3
                For i = 70 To 40 Step -5
                    dtrow = dtblCVDuffCover.NewRow()

                    dtrow("ValueID") = i
                    dtrow("DisplayID") = i.ToString() & "%"

                    dtblCVDuffCover.Rows.Add(dtrow)
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Lists canopy percents from 100 down to 20 in steps of 5. Each is tagged with the range ID
    ''' that drives InitCVDuffCoverTable and GetCValueForest: 75 to 100 is range 1, 45 to 70 is
    ''' range 2, and 20 to 40 is range 3. The blank row carries range 0, which makes GetCValueForest
    ''' return 0.
    ''' </summary>
    Public Sub InitCVCanopyCoverTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCVCanopyCover.Columns.Add("ValueID", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVCanopyCover.Columns.Add("DisplayID", GetType(String))
        dtcol = dtblCVCanopyCover.Columns.Add("RangeID", GetType(Integer))
        dtblCVCanopyCover.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVCanopyCover.NewRow()

        dtrow("ValueID") = 0
        dtrow("DisplayID") = ""
        dtrow("RangeID") = 0
        dtblCVCanopyCover.Rows.Add(dtrow)

        For i = 100 To 20 Step -5
            dtrow = dtblCVCanopyCover.NewRow()

            dtrow("ValueID") = i
            dtrow("DisplayID") = i.ToString() & "%"
            ' The order of the tests matters. The top band is taken first, so the second branch
            ' sends only values below 45 to range 3, and 45 to 70 falls through to range 2.
            If ((i <= 100) And (i >= 75)) Then
                dtrow("RangeID") = 1
            ElseIf (i < 45) Then
                dtrow("RangeID") = 3
            Else
                dtrow("RangeID") = 2
            End If
            dtblCVCanopyCover.Rows.Add(dtrow)
        Next

    End Sub

    ''' <summary>
    ''' An exact four-key lookup in CValuesMechPrep using the CV selection fields, with no
    ''' interpolation. A combination without a row returns Nothing, which becomes CValue 0.
    ''' </summary>
    Public Function GetCValueMechPrep() As String
        Dim sError As String = ""

        Try

            con.Open()
            Dim cmd As SQLiteCommand = con.CreateCommand()

            cmd.CommandText = "SELECT CValue FROM CValuesMechPrep WHERE SitePrep=@SitePrep AND MulchCover=@MulchCover AND SoilCondition=@SoilCondition AND WeedCover=@WeedCover "
            cmd.Parameters.Add(New SQLiteParameter("@SitePrep", CVSitePrep))
            cmd.Parameters.Add(New SQLiteParameter("@MulchCover", CVMulchCover))
            cmd.Parameters.Add(New SQLiteParameter("@SoilCondition", CVSoilCondition))
            cmd.Parameters.Add(New SQLiteParameter("@WeedCover", CVWeedCover))
            CValue = cmd.ExecuteScalar()

        Catch ex As Exception
            sError = ex.Message
        Finally
            con.Close()
        End Try


        Return sError
    End Function

    ''' <summary>
    ''' Keys passed as WeedCover to the mechanical site preparation query.
    ''' </summary>
    Public Sub InitCVWeedCoverTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCVWeedCover.Columns.Add("ValueID", GetType(String))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVWeedCover.Columns.Add("DisplayID", GetType(String))
        dtblCVWeedCover.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVWeedCover.NewRow()

        dtrow("ValueID") = ""
        dtrow("DisplayID") = ""

        dtblCVWeedCover.Rows.Add(dtrow)

        dtrow = dtblCVWeedCover.NewRow()

        dtrow("ValueID") = "NC"
        dtrow("DisplayID") = "NC - no live vegetation"

        dtblCVWeedCover.Rows.Add(dtrow)

        dtrow = dtblCVWeedCover.NewRow()

        dtrow("ValueID") = "WC"
        dtrow("DisplayID") = "WC - 75% cover of grass, weeds with avg. drop fall height of 20 inches"

        dtblCVWeedCover.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Keys passed as SoilCondition. The stored text is the same as the displayed text, so the
    ''' query compares against these exact words.
    ''' </summary>
    Public Sub InitCVSoilConditionTable()
        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCVSoilCondition.Columns.Add("ValueID", GetType(String))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVSoilCondition.Columns.Add("DisplayID", GetType(String))
        dtblCVSoilCondition.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVSoilCondition.NewRow()

        dtrow("ValueID") = ""
        dtrow("DisplayID") = ""

        dtblCVSoilCondition.Rows.Add(dtrow)

        dtrow = dtblCVSoilCondition.NewRow()

        dtrow("ValueID") = "Excellent"
        dtrow("DisplayID") = "Excellent"

        dtblCVSoilCondition.Rows.Add(dtrow)

        dtrow = dtblCVSoilCondition.NewRow()

        dtrow("ValueID") = "Good"
        dtrow("DisplayID") = "Good"

        dtblCVSoilCondition.Rows.Add(dtrow)

        dtrow = dtblCVSoilCondition.NewRow()

        dtrow("ValueID") = "Fair"
        dtrow("DisplayID") = "Fair"

        dtblCVSoilCondition.Rows.Add(dtrow)

        dtrow = dtblCVSoilCondition.NewRow()

        dtrow("ValueID") = "Poor"
        dtrow("DisplayID") = "Poor"

        dtblCVSoilCondition.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Integer percents passed as MulchCover. There is no blank row, so 0 is the first choice.
    ''' </summary>
    Public Sub InitCVMulchCoverTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCVMulchCover.Columns.Add("ValueID", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVMulchCover.Columns.Add("DisplayID", GetType(String))
        dtblCVMulchCover.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVMulchCover.NewRow()

        dtrow("ValueID") = 0
        dtrow("DisplayID") = "0%"

        dtblCVMulchCover.Rows.Add(dtrow)

        dtrow = dtblCVMulchCover.NewRow()

        dtrow("ValueID") = 10
        dtrow("DisplayID") = "10%"

        dtblCVMulchCover.Rows.Add(dtrow)

        dtrow = dtblCVMulchCover.NewRow()

        dtrow("ValueID") = 20
        dtrow("DisplayID") = "20%"

        dtblCVMulchCover.Rows.Add(dtrow)

        dtrow = dtblCVMulchCover.NewRow()

        dtrow("ValueID") = 40
        dtrow("DisplayID") = "40%"

        dtblCVMulchCover.Rows.Add(dtrow)

        dtrow = dtblCVMulchCover.NewRow()

        dtrow("ValueID") = 60
        dtrow("DisplayID") = "60%"

        dtblCVMulchCover.Rows.Add(dtrow)

        dtrow = dtblCVMulchCover.NewRow()

        dtrow("ValueID") = 80
        dtrow("DisplayID") = "80%"

        dtblCVMulchCover.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Keys passed as SitePrep, used exactly as written in the rows below.
    ''' </summary>
    Public Sub InitCVSitePrepTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblCVSitePrep.Columns.Add("ValueID", GetType(String))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCVSitePrep.Columns.Add("DisplayID", GetType(String))
        dtblCVSitePrep.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblCVSitePrep.NewRow()

        dtrow("ValueID") = ""
        dtrow("DisplayID") = ""

        dtblCVSitePrep.Rows.Add(dtrow)

        dtrow = dtblCVSitePrep.NewRow()

        dtrow("ValueID") = "DRB"
        dtrow("DisplayID") = "Disked, raked, bedded"

        dtblCVSitePrep.Rows.Add(dtrow)

        dtrow = dtblCVSitePrep.NewRow()

        dtrow("ValueID") = "Burned"
        dtrow("DisplayID") = "Burned"

        dtblCVSitePrep.Rows.Add(dtrow)

        dtrow = dtblCVSitePrep.NewRow()

        dtrow("ValueID") = "DRMCH"
        dtrow("DisplayID") = "Drum Chopped"

        dtblCVSitePrep.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Defines the practice factor list. Each row has a type, a comment and a value. RID is a
    ''' read-only key that auto-increments from 1, so AddPValueRow does not supply it.
    ''' </summary>
    Public Sub InitPValuesTable()
        Dim PrimaryKeyColumns(0) As DataColumn
        Dim dtcol As DataColumn

        dtblPValues.Columns.Add("PType", GetType(String))
        dtblPValues.Columns.Add("PComment", GetType(String))
        dtblPValues.Columns.Add("PValue", GetType(Double))
        dtblPValues.Columns.Add("RID", GetType(Int32))

        dtcol = dtblPValues.Columns("RID")
        dtcol.AutoIncrement = True
        dtcol.AutoIncrementSeed = 1
        dtcol.ReadOnly = True
        dtcol.Unique = True
        PrimaryKeyColumns(0) = dtcol
        dtblPValues.PrimaryKey = PrimaryKeyColumns
    End Sub

    ''' <summary>
    ''' Appends one practice factor and lets the table assign RID. Before InitPValuesTable has run
    ''' the named columns do not exist, and the exception message is returned.
    ''' </summary>
    Public Function AddPValueRow(pvType As String, pvComment As String, pV As Double) As String

        Dim sError As String = ""

        Try

            Dim dtrow As DataRow
            dtrow = dtblPValues.NewRow()
            dtrow("PType") = pvType
            dtrow("PComment") = pvComment
            dtrow("PValue") = pV
            dtblPValues.Rows.Add(dtrow)

        Catch ex As Exception
            sError = ex.Message
        End Try

        Return sError

    End Function

    ''' <summary>
    ''' Multiplies all PValue entries together. An empty table gives 1, the neutral factor; rows 0.5
    ''' and 0.8 give 0.4.
    ''' </summary>
    Public Function GetPValueTotal() As Double
        Dim t As Double = 1

        For Each row In dtblPValues.Rows
            t *= row("PValue")
        Next

        Return t
    End Function

    ''' <summary>
    ''' Fixed C values keyed by crop code and tillage code together. Both columns form the primary
    ''' key, so Rows.Find needs an array of both values. CValue is a String column, so the numbers
    ''' are stored as text and must be converted back when read.
    ''' </summary>
    Public Sub InitCValuesAgricultureTable()
        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(1) As DataColumn

        dtcol = dtblCValuesAgriculture.Columns.Add("FieldCropCode", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblCValuesAgriculture.Columns.Add("TillTypeCode", GetType(Integer))
        PrimaryKeyColumns(1) = dtcol

        dtcol = dtblCValuesAgriculture.Columns.Add("CValue", GetType(String))
        dtblCValuesAgriculture.PrimaryKey = PrimaryKeyColumns

        ' Crop codes 1 to 14 match InitFieldCropTable, and tillage codes 1 to 3 match
        ' InitTillTypeTable. Each crop has one row per tillage code.
        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 1
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.29
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 1
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.22
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 1
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.15
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 2
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.14
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 2
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.11
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 2
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.07
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 3
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.29
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 3
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.22
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 3
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.15
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 4
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.29
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 4
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.22
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 4
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.15
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 5
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.31
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 5
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.23
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 5
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.16
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 6
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.51
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 6
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.38
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 6
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.26
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 7
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.53
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 7
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.4
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 7
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.27
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 8
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.57
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 8
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.43
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 8
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.29
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 9
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.42
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 9
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.32
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 9
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.21
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 10
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.5
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 10
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.38
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 10
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.25
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 11
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.01
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 11
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.01
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 11
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.01
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 12
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.31
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 12
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.23
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 12
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.16
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 13
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.69
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 13
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.0
        dtblCValuesAgriculture.Rows.Add(dtrow)


        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 13
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.0
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 14
        dtrow("TillTypeCode") = 1
        dtrow("CValue") = 0.3
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 14
        dtrow("TillTypeCode") = 2
        dtrow("CValue") = 0.23
        dtblCValuesAgriculture.Rows.Add(dtrow)

        dtrow = dtblCValuesAgriculture.NewRow()
        dtrow("FieldCropCode") = 14
        dtrow("TillTypeCode") = 3
        dtrow("CValue") = 0.15
        dtblCValuesAgriculture.Rows.Add(dtrow)

    End Sub

    ''' <summary>
    ''' Crop list whose codes key dtblCValuesAgriculture. Code 0 is the blank choice and has no C
    ''' value row.
    ''' </summary>
    Public Sub InitFieldCropTable()
        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblFieldCrop.Columns.Add("FieldCropCode", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblFieldCrop.Columns.Add("FieldCropName", GetType(String))
        dtblFieldCrop.PrimaryKey = PrimaryKeyColumns

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 0
        dtrow("FieldCropName") = ""
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 1
        dtrow("FieldCropName") = "Spring Cereals"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 2
        dtrow("FieldCropName") = "Fall Cereals"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 3
        dtrow("FieldCropName") = "Oil Seeds"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 4
        dtrow("FieldCropName") = "Legumes"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 5
        dtrow("FieldCropName") = "Buckweat"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 6
        dtrow("FieldCropName") = "Sunflower"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 7
        dtrow("FieldCropName") = "Corn Grain"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 8
        dtrow("FieldCropName") = "Corn Silage"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 9
        dtrow("FieldCropName") = "Potatoes"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 10
        dtrow("FieldCropName") = "Sugar Beets"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 11
        dtrow("FieldCropName") = "Tame Hay"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 12
        dtrow("FieldCropName") = "Mixed Grain"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 13
        dtrow("FieldCropName") = "Summer Fallow"
        dtblFieldCrop.Rows.Add(dtrow)

        dtrow = dtblFieldCrop.NewRow()
        dtrow("FieldCropCode") = 14
        dtrow("FieldCropName") = "Other Fodder Crops"
        dtblFieldCrop.Rows.Add(dtrow)
    End Sub

    ''' <summary>
    ''' Tillage list whose codes form the second key of dtblCValuesAgriculture. Code 0 is the blank
    ''' choice.
    ''' </summary>
    Public Sub InitTillTypeTable()

        Dim dtrow As DataRow
        Dim dtcol As DataColumn
        Dim PrimaryKeyColumns(0) As DataColumn

        dtcol = dtblTillType.Columns.Add("TillTypeCode", GetType(Integer))
        PrimaryKeyColumns(0) = dtcol
        dtcol = dtblTillType.Columns.Add("TillTypeName", GetType(String))
        dtblTillType.PrimaryKey = PrimaryKeyColumns


        dtrow = dtblTillType.NewRow()
        dtrow("TillTypeCode") = 0
        dtrow("TillTypeName") = ""
        dtblTillType.Rows.Add(dtrow)

        dtrow = dtblTillType.NewRow()
        dtrow("TillTypeCode") = 1
        dtrow("TillTypeName") = "Conventional Tillage"
        dtblTillType.Rows.Add(dtrow)

        dtrow = dtblTillType.NewRow()
        dtrow("TillTypeCode") = 2
        dtrow("TillTypeName") = "Conservation Tillage"
        dtblTillType.Rows.Add(dtrow)

        dtrow = dtblTillType.NewRow()
        dtrow("TillTypeCode") = 3
        dtrow("TillTypeName") = "No Tillage"
        dtblTillType.Rows.Add(dtrow)
    End Sub

    ''' <summary>
    ''' Computes KValue from the silt, sand and organic matter percents and the two codes. The
    ''' texture term is 2.1e-4 × (silt × (silt + sand))^1.14, and it is multiplied by 12 - OM with
    ''' OM capped at 4. The structure term is added and the sum floored at 7; then the permeability
    ''' term is added and KSI applied. Example: silt 40, sand 30, OM 2, SSCode 2, PPCode 3 gives e
    ''' 2800, texture 1.785, times 10 is 17.85, and 0.01 × 17.85 × KSI rounds to 0.024.
    ''' </summary>
    Public Sub GetKValue()
        Dim e As Double = PctSilt * (PctSilt + PctSand)

        Dim dValue As Double
        Dim v1, v2 As Double

        ' Below 68 percent silt, the texture term is used directly.
        If PctSilt < 68 Then
            dValue = 2.1 * (e ^ 1.14) * 0.0001

            v1 = dValue

        Else
            ' At 68 percent or more, v2 is the term with silt capped at 68. The excess above v2 is
            ' reduced by subtracting 0.67 × (difference)^0.82, so the final v1 is below the
            ' uncapped term.
            v1 = 68 * (PctSilt + PctSand)
            dValue = 2.1 * (e ^ 1.14) * 0.0001
            v2 = 2.1 * (v1 ^ 1.14) * 0.0001

            v1 = dValue - 0.67 * (dValue - v2) ^ 0.82

        End If

        ' IIf evaluates both branches, which is harmless here because both are plain arithmetic.
        ' OM above 4 gives 8, the same as 12 - 4.
        Dim m As Double = IIf(PctOM > 4, 8, 12 - PctOM)
        Dim n As Double = 3.25 * (SSCode - 2)

        Dim v3 As Double = v1 * m + n
        ' The floor applies before the permeability term, so a negative structure term cannot take
        ' the sum below 7, but PPCode below 3 still can.
        If v3 < 7 Then v3 = 7

        Dim o As Double = 2.5 * (PPCode - 3)

        KValue = Math.Round(0.01 * (v3 + o) * KSI, 3)

    End Sub

    ''' <summary>
    ''' Computes LS from formulas. It takes the angle from the percent steepness, picks an exponent
    ''' m by SlopeRillRatio, and sets L = (length / 22.13)^m and S from the sine of the angle.
    ''' Example: 10 percent, length 50, ratio 1 gives angle 0.0997 rad, sine 0.0995, beta 1.074, m
    ''' 0.518, L 1.525, S = 16.8 × 0.0995 - 0.5 = 1.172, and LS about 1.79. A ratio outside 0 to 3
    ''' keeps SlopeM from the previous call.
    ''' </summary>
    Public Sub GetLSValue_RUSLE()


        ' Steepness is a percent, so 10 becomes a rise over run of 0.1 before Atan.
        SlopeAngleRad = Math.Atan(SlopeSteepness / 100)
        SlopeAngleDeg = Helpers.RALUSHelpers.RadiansToDegrees(SlopeAngleRad)

        ' Depends only on the angle. The denominator 3 × sin^0.8 + 0.56 is the same expression
        ' used for short steep slopes further down.
        SlopeBetta = (Math.Sin(SlopeAngleRad) / 0.0896) / (3 * Math.Sin(SlopeAngleRad) ^ 0.8 + 0.56)

        ' Ratio 0 halves beta and ratio 2 doubles it. m = l / (1 + l) stays between 0 and 1 and
        ' grows with steepness; ratio 3 fixes m at 0.5.
        Select Case SlopeRillRatio
            Case 0
                Dim l = SlopeBetta / 2
                SlopeM = l / (1 + l)
            Case 1
                Dim l = SlopeBetta
                SlopeM = l / (1 + l)
            Case 2
                Dim l = 2 * SlopeBetta
                SlopeM = l / (1 + l)
            Case 3
                SlopeM = 0.5
        End Select

        L_RUSLE = (SlopeLength / 22.13) ^ SlopeM

        ' Ratio 3 uses its own formula for steep slopes and ignores length.
        If SlopeRillRatio = 3 Then
            If SlopeSteepness < 9 Then
                S_RUSLE = 10.8 * Math.Sin(SlopeAngleRad) + 0.03
            Else
                S_RUSLE = (Math.Sin(SlopeAngleRad) / 0.0896) ^ 0.6
            End If
        Else
            ' Below 9 percent the same linear sine formula applies at any length. The length test
            ' only matters at 9 percent or more, where lengths under 5 use the power formula.
            If (SlopeSteepness < 9) And (SlopeLength >= 5) Then
                S_RUSLE = 10.8 * Math.Sin(SlopeAngleRad) + 0.03
            ElseIf (SlopeSteepness >= 9) And (SlopeLength >= 5) Then
                S_RUSLE = 16.8 * Math.Sin(SlopeAngleRad) - 0.5
            ElseIf (SlopeSteepness < 9) And (SlopeLength < 5) Then
                S_RUSLE = 10.8 * Math.Sin(SlopeAngleRad) + 0.03
            Else
                S_RUSLE = 3 * Math.Sin(SlopeAngleRad) ^ 0.8 + 0.56
            End If
        End If

        LS_RUSLE = L_RUSLE * S_RUSLE

    End Sub

    ''' <summary>
    ''' Finds LS by bilinear interpolation in four embedded tables, one per SlopeRillRatio. Rows
    ''' follow the 19 steepness breakpoints and columns the 12 length breakpoints. Length is
    ''' interpolated first within the two neighbouring steepness rows, then those two results are
    ''' interpolated by steepness, and the result is rounded to three decimals. Inputs outside 2 to
    ''' 300 or 0.2 to 60 return an error and leave LS_RUSLE_FAC unchanged. It uses no database, so
    ''' GetLSValue_IrrgularSlope can call it while its connection is open.
    ''' </summary>
    Public Function GetLSValue_RUSLE_FAC() As String
        Dim sError As String = ""

        Dim m_arrSlopeLength(11), m_arrSlopeSteepness(18) As Double
        Dim lo_slopelen, hi_slopelen, lo_slopesteep, hi_slopesteep As Double
        Dim a1, a2, a3, a4 As Double

        Dim m_lengthFactor As Double
        Dim m_steepFactor As Double

        Dim mslopelen_min As Double = 2
        Dim mslopelen_max As Double = 300
        Dim mslopesteep_min As Double = 0.2
        Dim mslopesteep_max As Double = 60


        Dim v1, v2 As Double

        Dim arrI0 As Integer
        Dim arrI1, arrI2 As Integer
        Dim arrI3 As Integer

        ' The breakpoints must stay ascending and must match the table sizes, because the searches
        ' and the indexing below rely on both.
        m_arrSlopeLength = New Double() {2, 5, 10, 15, 25, _
                 50, 75, 100, 150, 200, _
                 250, 300}

        m_arrSlopeSteepness = New Double() {0.2, 0.5, 1, 2, 3, 4, 5, 6, _
                 8, 10, 12, 14, 16, 20, 25, _
                 30, 40, 50, 60}


        ' Indexed as (steepness row, length column). Each row has 12 entries, in the same order as
        ' m_arrSlopeLength.
        Dim m_dataSlopeRI(,) As Double =
            {{0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04},
                 {0.07, 0.08, 0.08, 0.08, 0.08, 0.09, 0.09, 0.09, 0.09, 0.09, 0.09, 0.09},
                 {0.11, 0.12, 0.13, 0.13, 0.14, 0.15, 0.15, 0.16, 0.16, 0.16, 0.17, 0.17},
                 {0.18, 0.2, 0.22, 0.23, 0.25, 0.28, 0.29, 0.3, 0.32, 0.33, 0.35, 0.35},
                 {0.23, 0.27, 0.31, 0.33, 0.36, 0.41, 0.44, 0.47, 0.5, 0.53, 0.55, 0.57},
                 {0.27, 0.33, 0.39, 0.42, 0.47, 0.55, 0.6, 0.64, 0.7, 0.74, 0.78, 0.81},
                 {0.31, 0.39, 0.47, 0.52, 0.59, 0.7, 0.77, 0.83, 0.92, 0.99, 1.05, 1.1},
                 {0.35, 0.45, 0.54, 0.61, 0.7, 0.84, 0.94, 1.02, 1.14, 1.24, 1.32, 1.39},
                 {0.41, 0.55, 0.69, 0.78, 0.92, 1.15, 1.31, 1.43, 1.63, 1.79, 1.92, 2.03},
                 {0.48, 0.66, 0.84, 0.96, 1.15, 1.47, 1.69, 1.87, 2.15, 2.38, 2.57, 2.74},
                 {0.61, 0.86, 1.11, 1.29, 1.57, 2.03, 2.37, 2.64, 3.07, 3.42, 3.72, 3.99},
                 {0.7, 1.01, 1.33, 1.56, 1.91, 2.52, 2.96, 3.31, 3.89, 4.36, 4.77, 5.12},
                 {0.79, 1.16, 1.54, 1.82, 2.25, 3, 3.55, 4, 4.74, 5.33, 5.85, 6.31},
                 {0.96, 1.44, 1.96, 2.34, 2.94, 4, 4.79, 5.44, 6.51, 7.39, 8.16, 8.85},
                 {1.15, 1.77, 2.45, 2.96, 3.77, 5.22, 6.31, 7.23, 8.74, 10.01, 11.12, 12.11},
                 {1.33, 2.08, 2.92, 3.56, 4.57, 6.42, 7.84, 9.03, 11.01, 12.68, 14.15, 15.47},
                 {1.64, 2.64, 3.78, 4.67, 6.08, 8.72, 10.76, 12.5, 15.43, 17.91, 20.12, 22.11},
                 {1.91, 3.13, 4.55, 5.66, 7.45, 10.83, 13.47, 15.73, 19.57, 22.85, 25.77, 28.43},
                 {2.15, 3.56, 5.22, 6.54, 8.67, 12.71, 15.91, 18.65, 23.34, 27.36, 30.95, 34.23}}

        ' Used for SlopeRillRatio 1, with the same layout as the table above.
        Dim m_dataSlopeRII(,) As Double =
            {{0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.05, 0.05, 0.05, 0.05},
                 {0.07, 0.07, 0.08, 0.08, 0.08, 0.09, 0.09, 0.09, 0.1, 0.1, 0.1, 0.1},
                 {0.1, 0.11, 0.12, 0.13, 0.14, 0.15, 0.16, 0.17, 0.18, 0.19, 0.2, 0.2},
                 {0.14, 0.17, 0.2, 0.22, 0.25, 0.3, 0.33, 0.36, 0.39, 0.42, 0.45, 0.47},
                 {0.17, 0.22, 0.28, 0.31, 0.37, 0.46, 0.52, 0.56, 0.64, 0.7, 0.75, 0.79},
                 {0.19, 0.27, 0.34, 0.4, 0.48, 0.61, 0.71, 0.79, 0.91, 1.01, 1.1, 1.17},
                 {0.22, 0.31, 0.41, 0.49, 0.6, 0.79, 0.93, 1.04, 1.23, 1.38, 1.5, 1.62},
                 {0.24, 0.35, 0.48, 0.57, 0.71, 0.96, 1.14, 1.29, 1.54, 1.75, 1.92, 2.08},
                 {0.28, 0.43, 0.6, 0.74, 0.94, 1.31, 1.6, 1.83, 2.23, 2.56, 2.85, 3.11},
                 {0.32, 0.51, 0.73, 0.9, 1.17, 1.68, 2.07, 2.41, 2.97, 3.45, 3.87, 4.25},
                 {0.4, 0.66, 0.97, 1.21, 1.6, 2.33, 2.91, 3.41, 4.25, 4.98, 5.62, 6.21},
                 {0.46, 0.78, 1.16, 1.46, 1.95, 2.89, 3.64, 4.28, 5.39, 6.35, 7.21, 8},
                 {0.52, 0.89, 1.34, 1.7, 2.3, 3.45, 4.37, 5.18, 6.56, 7.77, 8.86, 9.85},
                 {0.64, 1.12, 1.71, 2.19, 3, 4.59, 5.89, 7.03, 9.01, 10.75, 12.33, 13.8},
                 {0.76, 1.37, 2.14, 2.77, 3.84, 5.98, 7.75, 9.32, 12.07, 14.51, 16.74, 18.81},
                 {0.88, 1.62, 2.55, 3.33, 4.66, 7.35, 9.6, 11.6, 15.15, 18.31, 21.21, 23.91},
                 {1.1, 2.06, 3.31, 4.37, 6.2, 9.95, 13.13, 15.99, 21.1, 25.68, 29.91, 33.88},
                 {1.29, 2.46, 4, 5.31, 7.59, 12.33, 16.38, 20.04, 26.62, 32.56, 38.07, 43.25},
                 {1.46, 2.81, 4.6, 6.13, 8.82, 14.45, 19.29, 23.68, 31.6, 38.79, 45.46, 51.77}}


        ' Used for SlopeRillRatio 2.
        Dim m_dataSlopeRIII(,) As Double =
            {{0.04, 0.04, 0.04, 0.04, 0.04, 0.04, 0.05, 0.05, 0.05, 0.05, 0.05, 0.05},
                 {0.06, 0.07, 0.08, 0.08, 0.08, 0.09, 0.1, 0.1, 0.11, 0.12, 0.12, 0.12},
                 {0.07, 0.09, 0.11, 0.12, 0.14, 0.17, 0.19, 0.2, 0.23, 0.24, 0.26, 0.27},
                 {0.1, 0.14, 0.18, 0.21, 0.26, 0.34, 0.4, 0.44, 0.52, 0.58, 0.64, 0.69},
                 {0.11, 0.17, 0.24, 0.29, 0.37, 0.52, 0.63, 0.72, 0.87, 1, 1.11, 1.22},
                 {0.13, 0.21, 0.3, 0.37, 0.49, 0.7, 0.87, 1.02, 1.26, 1.47, 1.65, 1.82},
                 {0.14, 0.24, 0.36, 0.45, 0.61, 0.91, 1.14, 1.35, 1.7, 2, 2.28, 2.53},
                 {0.16, 0.27, 0.42, 0.53, 0.72, 1.1, 1.41, 1.67, 2.14, 2.54, 2.91, 3.25},
                 {0.19, 0.34, 0.53, 0.69, 0.96, 1.5, 1.96, 2.36, 3.07, 3.7, 4.28, 4.82},
                 {0.21, 0.4, 0.64, 0.84, 1.19, 1.92, 2.53, 3.08, 4.06, 4.94, 5.75, 6.52},
                 {0.27, 0.52, 0.85, 1.13, 1.63, 2.66, 3.54, 4.33, 5.77, 7.07, 8.28, 9.42},
                 {0.32, 0.62, 1.02, 1.37, 1.98, 3.28, 4.4, 5.42, 7.27, 8.95, 10.52, 12.01},
                 {0.36, 0.71, 1.19, 1.6, 2.34, 3.9, 5.26, 6.51, 8.79, 10.87, 12.81, 14.66},
                 {0.45, 0.9, 1.52, 2.07, 3.05, 5.17, 7.03, 8.75, 11.92, 14.84, 17.58, 20.2},
                 {0.54, 1.11, 1.91, 2.62, 3.9, 6.7, 9.19, 11.5, 15.78, 19.75, 23.51, 27.1},
                 {0.64, 1.32, 2.29, 3.16, 4.73, 8.2, 11.32, 14.22, 19.62, 24.65, 29.43, 34.02},
                 {0.81, 1.7, 2.99, 4.16, 6.29, 11.04, 15.35, 19.38, 26.94, 34.03, 40.79, 47.3},
                 {0.96, 2.04, 3.62, 5.06, 7.7, 13.62, 19.02, 24.11, 33.67, 42.67, 51.29, 59.6},
                 {1.09, 2.35, 4.17, 5.84, 8.94, 15.92, 22.3, 28.33, 39.7, 50.43, 60.72, 70.66}}

        ' Used for SlopeRillRatio 3.
        Dim m_dataSlopeRN(,) As Double =
            {{0.01, 0.02, 0.03, 0.04, 0.05, 0.06, 0.08, 0.09, 0.11, 0.13, 0.14, 0.16},
                 {0.02, 0.04, 0.06, 0.07, 0.09, 0.12, 0.15, 0.18, 0.21, 0.25, 0.28, 0.3},
                 {0.04, 0.07, 0.09, 0.11, 0.15, 0.21, 0.25, 0.29, 0.36, 0.41, 0.46, 0.5},
                 {0.07, 0.12, 0.17, 0.2, 0.26, 0.37, 0.45, 0.52, 0.64, 0.74, 0.83, 0.9},
                 {0.11, 0.17, 0.24, 0.29, 0.37, 0.53, 0.65, 0.75, 0.92, 1.06, 1.18, 1.3},
                 {0.14, 0.22, 0.31, 0.38, 0.49, 0.69, 0.84, 0.97, 1.19, 1.38, 1.54, 1.68},
                 {0.17, 0.27, 0.38, 0.47, 0.6, 0.85, 1.05, 1.21, 1.48, 1.71, 1.91, 2.09},
                 {0.2, 0.32, 0.45, 0.55, 0.72, 1.01, 1.24, 1.43, 1.75, 2.02, 2.26, 2.48},
                 {0.27, 0.42, 0.6, 0.73, 0.94, 1.33, 1.63, 1.88, 2.31, 2.66, 2.98, 3.26},
                 {0.33, 0.52, 0.74, 0.91, 1.17, 1.66, 2.03, 2.34, 2.87, 3.31, 3.7, 4.05},
                 {0.36, 0.56, 0.79, 0.97, 1.26, 1.78, 2.18, 2.51, 3.08, 3.55, 3.97, 4.35},
                 {0.39, 0.61, 0.87, 1.06, 1.37, 1.94, 2.38, 2.75, 3.37, 3.89, 4.35, 4.76},
                 {0.42, 0.66, 0.94, 1.15, 1.49, 2.1, 2.57, 2.97, 3.64, 4.2, 4.7, 5.15},
                 {0.48, 0.76, 1.07, 1.31, 1.69, 2.39, 2.93, 3.39, 4.15, 4.79, 5.36, 5.87},
                 {0.54, 0.86, 1.22, 1.49, 1.92, 2.72, 3.33, 3.84, 4.71, 5.44, 6.08, 6.66},
                 {0.6, 0.95, 1.35, 1.65, 2.13, 3.01, 3.69, 4.26, 5.21, 6.02, 6.73, 7.37},
                 {0.7, 1.11, 1.57, 1.92, 2.48, 3.51, 4.3, 4.97, 6.08, 7.02, 7.85, 8.6},
                 {0.79, 1.24, 1.76, 2.15, 2.78, 3.93, 4.81, 5.55, 6.8, 7.85, 8.78, 9.62},
                 {0.85, 1.35, 1.91, 2.34, 3.02, 4.27, 5.23, 6.04, 7.4, 8.54, 9.55, 10.46}}


        Try

            m_lengthFactor = SlopeLength
            m_steepFactor = SlopeSteepness

            ' === test input data
            If ((m_lengthFactor < mslopelen_min) Or
                (m_lengthFactor > mslopelen_max)) Then
                ' The exception is caught below and becomes the returned message.
                Throw New Exception("Incorrect slope length!")
            End If

            ' === test input data
            If ((m_steepFactor < mslopesteep_min) Or
                (m_steepFactor > mslopesteep_max)) Then
                Throw New Exception("Incorrect slope %!")
            End If

            ' A half-open search: each length lands in [lo, hi), so a breakpoint value gets weight
            ' 1 on its own column. Exactly 300 matches no interval and is handled after the loops.
            For i0 = 0 To 10

                If (m_lengthFactor >= m_arrSlopeLength(i0) And m_lengthFactor < m_arrSlopeLength(i0 + 1)) Then
                    arrI0 = i0
                    arrI1 = i0 + 1

                    lo_slopelen = m_arrSlopeLength(i0)
                    hi_slopelen = m_arrSlopeLength(i0 + 1)

                    Exit For
                End If

            Next

            ' The same half-open search over steepness. Exactly 60 is handled after the loop.
            For i0 = 0 To 17

                If (m_steepFactor >= m_arrSlopeSteepness(i0) And m_steepFactor < m_arrSlopeSteepness(i0 + 1)) Then
                    arrI2 = i0
                    arrI3 = i0 + 1

                    lo_slopesteep = m_arrSlopeSteepness(i0)
                    hi_slopesteep = m_arrSlopeSteepness(i0 + 1)

                    Exit For
                End If

            Next

            ' The maximum sits at the top of the last interval, so all the weight goes to the
            ' upper column.
            If m_lengthFactor = m_arrSlopeLength(11) Then
                arrI0 = 10
                arrI1 = 11

                lo_slopelen = m_arrSlopeLength(arrI0)
                hi_slopelen = m_arrSlopeLength(arrI1)
            End If

            If m_steepFactor = m_arrSlopeSteepness(18) Then

                arrI2 = 17
                arrI3 = 18

                lo_slopesteep = m_arrSlopeSteepness(arrI2)
                hi_slopesteep = m_arrSlopeSteepness(arrI3)
            End If

            ' Example: length 60 and steepness 7 with ratio 0 select columns 5 and 6 (50, 75) and
            ' rows 7 and 8 (6, 8). That gives a1 0.84 and a3 0.94 on the lower row, and a2 1.15
            ' and a4 1.31 on the upper row.
            If ((SlopeRillRatio = 0)) Then

                a1 = m_dataSlopeRI(arrI2, arrI0)
                a3 = m_dataSlopeRI(arrI2, arrI1)

                a2 = m_dataSlopeRI(arrI3, arrI0)
                a4 = m_dataSlopeRI(arrI3, arrI1)

            ElseIf ((SlopeRillRatio = 1)) Then

                a1 = m_dataSlopeRII(arrI2, arrI0)
                a3 = m_dataSlopeRII(arrI2, arrI1)
                a2 = m_dataSlopeRII(arrI3, arrI0)
                a4 = m_dataSlopeRII(arrI3, arrI1)

            ElseIf ((SlopeRillRatio = 2)) Then

                a1 = m_dataSlopeRIII(arrI2, arrI0)
                a3 = m_dataSlopeRIII(arrI2, arrI1)
                a2 = m_dataSlopeRIII(arrI3, arrI0)
                a4 = m_dataSlopeRIII(arrI3, arrI1)

            ElseIf ((SlopeRillRatio = 3)) Then

                a1 = m_dataSlopeRN(arrI2, arrI0)
                a3 = m_dataSlopeRN(arrI2, arrI1)
                a2 = m_dataSlopeRN(arrI3, arrI0)
                a4 = m_dataSlopeRN(arrI3, arrI1)

            Else
                Throw New Exception("Incorrect slope rill/interrill ratio index!")
            End If

            ' v1 blends a1 and a3 along length at the lower steepness: 15/25 × 0.84 + 10/25 × 0.94
            ' = 0.88. v2 does the same on the upper row, giving 1.214.
            v1 = (hi_slopelen - m_lengthFactor) / (hi_slopelen - lo_slopelen) * a1 +
                (m_lengthFactor - lo_slopelen) / (hi_slopelen - lo_slopelen) * a3
            v2 = (hi_slopelen - m_lengthFactor) / (hi_slopelen - lo_slopelen) * a2 +
                (m_lengthFactor - lo_slopelen) / (hi_slopelen - lo_slopelen) * a4

            ' Blends by steepness: 0.5 × 0.88 + 0.5 × 1.214 = 1.047.
            LS_RUSLE_FAC = (hi_slopesteep - m_steepFactor) / (hi_slopesteep - lo_slopesteep) * v1 +
                (m_steepFactor - lo_slopesteep) / (hi_slopesteep - lo_slopesteep) * v2

            LS_RUSLE_FAC = Math.Round(LS_RUSLE_FAC, 3)
        Catch ex As Exception
            sError = ex.Message
        End Try

        Return sError
    End Function

    ''' <summary>
    ''' Maps a loss value to a class label using fixed thresholds. A negative value gives an empty
    ''' label and exactly 0 gives "No Erosion". Below 6 is class 1; up to and including 11, 22 and
    ''' 33 are classes 2, 3 and 4; above 33 is class 5. So 11 gives "2 Low" and 11.5 gives "3
    ''' Moderate". The result is in SoilErrosionClass, and the returned string is empty on every
    ''' path.
    ''' </summary>
    Public Function GetSoilErosionClass(ACalc As Double) As String

        Dim sError As String = ""

        Try
            If ACalc < 0 Then
                SoilErrosionClass = ""
            ElseIf ACalc = 0 Then
                SoilErrosionClass = "No Erosion"
            ElseIf ACalc < 6 Then
                SoilErrosionClass = "1 Very Low"
            ElseIf ACalc <= 11 Then
                SoilErrosionClass = "2 Low"
            ElseIf ACalc <= 22 Then
                SoilErrosionClass = "3 Moderate"
            ElseIf ACalc <= 33 Then
                SoilErrosionClass = "4 High"
            Else
                SoilErrosionClass = "5 Severe"
            End If
        Catch ex As Exception
            sError = ""
        End Try

        Return sError
    End Function

    ''' <summary>
    ''' Combines two to five slope segments. For each segment it gets LS from GetLSValue_RUSLE_FAC,
    ''' an exponent m from LSdataMValues by steepness and ratio, and a segment factor from
    ''' LSValuesIrregSlopes by segment count, position and m. Values between listed steepnesses or m
    ''' values are interpolated linearly. The result is the sum of LS × factor divided by
    ''' NumOfSegments, rounded to three decimals. Afterwards SlopeSteepness, SlopeLength and
    ''' SlopeRillRatio hold the last segment's values.
    ''' </summary>
    Public Function GetLSValue_IrrgularSlope() As String
        Dim sError As String = ""
        Dim err As String
        ' Steepness values that have rows in LSdataMValues. Any other value is interpolated
        ' between its neighbours.
        Dim arrSteepness As Double() = {
            0.2, 0.5, 1, 2, 3, 4, 5, 6, 8, 10,
            12, 14, 16, 20, 25, 30, 40, 50, 60}
        ' The m values that have rows in LSValuesIrregSlopes.
        Dim arrM As Double() = {
            0.02, 0.06, 0.1, 0.15, 0.2, 0.25,
            0.3, 0.35, 0.4, 0.45, 0.5, 0.55, 0.6, 0.64, 0.7,
            0.75, 0.8, 0.85, 0.9}

        Try
            con.Open()

            Dim mslo, mshi, lsmvlo, lsmvhi As Double
            Dim cmdLSM As SQLiteCommand = con.CreateCommand()
            Dim cmdSLF As SQLiteCommand = con.CreateCommand()

            cmdLSM.CommandText = "SELECT MValue FROM LSdataMValues WHERE SlopeSteepness=@SlopeSteepness AND RillInterrillRatio=@RillInterrillRatio "
            cmdSLF.CommandText = "SELECT SLFValue FROM LSValuesIrregSlopes WHERE NumOfSegments=@NumOfSegments AND SegmentSeq=@SegmentSeq AND MValue=@MValue "

            ' Must come before the parameter below, which takes the ratio's value at this point.
            SlopeRillRatio = IrregularSlopeRillRatio
            cmdLSM.Parameters.Add(New SQLiteParameter("@RillInterrillRatio", SlopeRillRatio))
            cmdSLF.Parameters.Add(New SQLiteParameter("@NumOfSegments", NumOfSegments))

            ' ================================================================
            ' SEGMENT 1
            ' ================================================================
            SlopeSteepness = SlopeSteepness1
            SlopeLength = SlopeLength1
            ' A segment outside the table range stops the whole calculation with that segment's
            ' message.
            err = GetLSValue_RUSLE_FAC()
            If err <> "" Then
                Throw New Exception(err)
            End If

            LS_Value1 = LS_RUSLE_FAC


            ' Added here and reused by later segments, which only set Value. Segment 1 must
            ' therefore run first.
            cmdLSM.Parameters.Add(New SQLiteParameter("@SlopeSteepness", SlopeSteepness1))

            If arrSteepness.Contains(SlopeSteepness1) Then
                LS_MValue1 = Math.Round(cmdLSM.ExecuteScalar(), 3)
            Else
                mslo = 0
                mshi = 0
                ' Example: steepness 7 gets neighbours 6 and 8, and the formula below gives lo +
                ' (7 - 6) × (hi - lo) / 2, the midpoint of the two m values.
                err = GetNeighbours(arrSteepness, SlopeSteepness1, mslo, mshi)

                cmdLSM.Parameters("@SlopeSteepness").Value = mslo
                lsmvlo = cmdLSM.ExecuteScalar()
                cmdLSM.Parameters("@SlopeSteepness").Value = mshi
                lsmvhi = cmdLSM.ExecuteScalar()

                LS_MValue1 = Math.Round(lsmvlo + (SlopeSteepness1 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)
            End If

            ' Segment position 1. Later segments only change the value of this parameter.
            cmdSLF.Parameters.Add(New SQLiteParameter("@SegmentSeq", 1))
            cmdSLF.Parameters.Add(New SQLiteParameter("@MValue", LS_MValue1))

            ' m is rounded to three decimals first, so a value such as 0.35 matches a stored row
            ' exactly. Other values are interpolated between their arrM neighbours.
            If arrM.Contains(LS_MValue1) Then
                LS_SLF1 = Math.Round(cmdSLF.ExecuteScalar(), 3)
            Else
                mslo = 0
                mshi = 0
                err = GetNeighbours(arrM, LS_MValue1, mslo, mshi)

                cmdSLF.Parameters("@MValue").Value = mslo
                lsmvlo = cmdSLF.ExecuteScalar()
                cmdSLF.Parameters("@MValue").Value = mshi
                lsmvhi = cmdSLF.ExecuteScalar()

                LS_SLF1 = Math.Round(lsmvlo + (LS_MValue1 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)

            End If

            ' ================================================================
            ' SEGMENT 2
            ' ================================================================
            SlopeSteepness = SlopeSteepness2
            SlopeLength = SlopeLength2

            err = GetLSValue_RUSLE_FAC()
            If err <> "" Then
                Throw New Exception(err)
            End If

            LS_Value2 = LS_RUSLE_FAC

            cmdLSM.Parameters("@SlopeSteepness").Value = SlopeSteepness2

            If arrSteepness.Contains(SlopeSteepness2) Then
                LS_MValue2 = Math.Round(cmdLSM.ExecuteScalar(), 3)
            Else
                mslo = 0
                mshi = 0
                err = GetNeighbours(arrSteepness, SlopeSteepness2, mslo, mshi)

                cmdLSM.Parameters("@SlopeSteepness").Value = mslo
                lsmvlo = cmdLSM.ExecuteScalar()
                cmdLSM.Parameters("@SlopeSteepness").Value = mshi
                lsmvhi = cmdLSM.ExecuteScalar()

                LS_MValue2 = Math.Round(lsmvlo + (SlopeSteepness2 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)
            End If

            cmdSLF.Parameters("@SegmentSeq").Value = 2
            cmdSLF.Parameters("@MValue").Value = LS_MValue2

            If arrM.Contains(LS_MValue2) Then
                LS_SLF2 = Math.Round(cmdSLF.ExecuteScalar(), 3)
            Else
                mslo = 0
                mshi = 0
                err = GetNeighbours(arrM, LS_MValue2, mslo, mshi)

                cmdSLF.Parameters("@MValue").Value = mslo
                lsmvlo = cmdSLF.ExecuteScalar()
                cmdSLF.Parameters("@MValue").Value = mshi
                lsmvhi = cmdSLF.ExecuteScalar()

                LS_SLF2 = Math.Round(lsmvlo + (LS_MValue2 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)

            End If


            ' Segments 3 to 5 run only when NumOfSegments reaches them. The sum below also stops
            ' at NumOfSegments, so fields left over from earlier calls for higher segments are not
            ' included.
            If NumOfSegments >= 3 Then

                ' ================================================================
                ' SEGMENT 3
                ' ================================================================
                SlopeSteepness = SlopeSteepness3
                SlopeLength = SlopeLength3

                err = GetLSValue_RUSLE_FAC()
                If err <> "" Then
                    Throw New Exception(err)
                End If

                LS_Value3 = LS_RUSLE_FAC

                cmdLSM.Parameters("@SlopeSteepness").Value = SlopeSteepness3

                If arrSteepness.Contains(SlopeSteepness3) Then
                    LS_MValue3 = Math.Round(cmdLSM.ExecuteScalar(), 3)
                Else
                    mslo = 0
                    mshi = 0
                    err = GetNeighbours(arrSteepness, SlopeSteepness3, mslo, mshi)

                    cmdLSM.Parameters("@SlopeSteepness").Value = mslo
                    lsmvlo = cmdLSM.ExecuteScalar()
                    cmdLSM.Parameters("@SlopeSteepness").Value = mshi
                    lsmvhi = cmdLSM.ExecuteScalar()

                    LS_MValue3 = Math.Round(lsmvlo + (SlopeSteepness3 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)
                End If

                cmdSLF.Parameters("@SegmentSeq").Value = 3
                cmdSLF.Parameters("@MValue").Value = LS_MValue3

                If arrM.Contains(LS_MValue3) Then
                    LS_SLF3 = Math.Round(cmdSLF.ExecuteScalar(), 3)
                Else
                    mslo = 0
                    mshi = 0
                    err = GetNeighbours(arrM, LS_MValue3, mslo, mshi)

                    cmdSLF.Parameters("@MValue").Value = mslo
                    lsmvlo = cmdSLF.ExecuteScalar()
                    cmdSLF.Parameters("@MValue").Value = mshi
                    lsmvhi = cmdSLF.ExecuteScalar()

                    LS_SLF3 = Math.Round(lsmvlo + (LS_MValue3 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)

                End If


            End If


            If NumOfSegments >= 4 Then

                ' ================================================================
                ' SEGMENT 4
                ' ================================================================
                SlopeSteepness = SlopeSteepness4
                SlopeLength = SlopeLength4

                err = GetLSValue_RUSLE_FAC()
                If err <> "" Then
                    Throw New Exception(err)
                End If

                LS_Value4 = LS_RUSLE_FAC

                cmdLSM.Parameters("@SlopeSteepness").Value = SlopeSteepness4

                If arrSteepness.Contains(SlopeSteepness4) Then
                    LS_MValue4 = Math.Round(cmdLSM.ExecuteScalar(), 3)
                Else
                    mslo = 0
                    mshi = 0
                    err = GetNeighbours(arrSteepness, SlopeSteepness4, mslo, mshi)

                    cmdLSM.Parameters("@SlopeSteepness").Value = mslo
                    lsmvlo = cmdLSM.ExecuteScalar()
                    cmdLSM.Parameters("@SlopeSteepness").Value = mshi
                    lsmvhi = cmdLSM.ExecuteScalar()

                    LS_MValue4 = Math.Round(lsmvlo + (SlopeSteepness4 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)
                End If

                cmdSLF.Parameters("@SegmentSeq").Value = 4
                cmdSLF.Parameters("@MValue").Value = LS_MValue4

                If arrM.Contains(LS_MValue4) Then
                    LS_SLF4 = Math.Round(cmdSLF.ExecuteScalar(), 3)
                Else
                    mslo = 0
                    mshi = 0
                    err = GetNeighbours(arrM, LS_MValue4, mslo, mshi)

                    cmdSLF.Parameters("@MValue").Value = mslo
                    lsmvlo = cmdSLF.ExecuteScalar()
                    cmdSLF.Parameters("@MValue").Value = mshi
                    lsmvhi = cmdSLF.ExecuteScalar()

                    LS_SLF4 = Math.Round(lsmvlo + (LS_MValue4 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)

                End If


            End If

            If NumOfSegments >= 5 Then

                ' ================================================================
                ' SEGMENT 5
                ' ================================================================
                SlopeSteepness = SlopeSteepness5
                SlopeLength = SlopeLength5

                err = GetLSValue_RUSLE_FAC()
                If err <> "" Then
                    Throw New Exception(err)
                End If

                LS_Value5 = LS_RUSLE_FAC

                cmdLSM.Parameters("@SlopeSteepness").Value = SlopeSteepness5

                If arrSteepness.Contains(SlopeSteepness5) Then
                    LS_MValue5 = Math.Round(cmdLSM.ExecuteScalar(), 3)
                Else
                    mslo = 0
                    mshi = 0
                    err = GetNeighbours(arrSteepness, SlopeSteepness5, mslo, mshi)

                    cmdLSM.Parameters("@SlopeSteepness").Value = mslo
                    lsmvlo = cmdLSM.ExecuteScalar()
                    cmdLSM.Parameters("@SlopeSteepness").Value = mshi
                    lsmvhi = cmdLSM.ExecuteScalar()

                    LS_MValue5 = Math.Round(lsmvlo + (SlopeSteepness5 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)
                End If

                cmdSLF.Parameters("@SegmentSeq").Value = 5
                cmdSLF.Parameters("@MValue").Value = LS_MValue5

                If arrM.Contains(LS_MValue5) Then
                    LS_SLF5 = Math.Round(cmdSLF.ExecuteScalar(), 3)
                Else
                    mslo = 0
                    mshi = 0
                    err = GetNeighbours(arrM, LS_MValue5, mslo, mshi)

                    cmdSLF.Parameters("@MValue").Value = mslo
                    lsmvlo = cmdSLF.ExecuteScalar()
                    cmdSLF.Parameters("@MValue").Value = mshi
                    lsmvhi = cmdSLF.ExecuteScalar()

                    LS_SLF5 = Math.Round(lsmvlo + (LS_MValue5 - mslo) * ((lsmvhi - lsmvlo) / (mshi - mslo)), 3)

                End If
            End If

            ' Example: two segments with LS 1.0 and 2.0 and factors 0.8 and 1.2 give (0.8 + 2.4) /
            ' 2 = 1.6. A count outside 2 to 5 gives 0, even though segments 1 and 2 have already
            ' been computed and stored.
            Select Case NumOfSegments
                Case 2
                    LS_RUSLE_FAC = (LS_Value1 * LS_SLF1 + LS_Value2 * LS_SLF2) / NumOfSegments
                Case 3
                    LS_RUSLE_FAC = (LS_Value1 * LS_SLF1 + LS_Value2 * LS_SLF2 + LS_Value3 * LS_SLF3) / NumOfSegments
                Case 4
                    LS_RUSLE_FAC = (LS_Value1 * LS_SLF1 + LS_Value2 * LS_SLF2 + LS_Value3 * LS_SLF3 + LS_Value4 * LS_SLF4) / NumOfSegments
                Case 5
                    LS_RUSLE_FAC = (LS_Value1 * LS_SLF1 + LS_Value2 * LS_SLF2 + LS_Value3 * LS_SLF3 + LS_Value4 * LS_SLF4 + LS_Value5 * LS_SLF5) / NumOfSegments
                Case Else
                    LS_RUSLE_FAC = 0
            End Select

            LS_RUSLE_FAC = Math.Round(LS_RUSLE_FAC, 3)
        Catch ex As Exception
            sError = ex.Message
        Finally
            ' Closes the connection opened at the start. The nested GetLSValue_RUSLE_FAC calls
            ' never touch it.
            con.Close()
        End Try

        Return sError
    End Function

    ''' <summary>
    ''' Sets v1 and v2 to the first adjacent pair of arr that encloses x, with both ends inclusive;
    ''' arr must be ascending. A value outside the array's span leaves v1 and v2 unchanged, which is
    ''' why callers set them to 0 first. For example, the steepness list with x = 7 gives 6 and 8.
    ''' </summary>
    Public Function GetNeighbours(arr As Double(), x As Double, ByRef v1 As Double, ByRef v2 As Double) As String
        Dim sError As String = ""

        Try
            Dim n As Integer = arr.Length
            For i = 0 To n - 2
                If (x >= arr(i)) And (x <= arr(i + 1)) Then
                    v1 = arr(i)
                    v2 = arr(i + 1)
                    Exit For
                End If
            Next
        Catch ex As Exception
            sError = ex.Message
        End Try

        Return sError
    End Function

End Class
