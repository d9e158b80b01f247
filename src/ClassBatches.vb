' Holds a batch of erosion sites in a DataTable whose columns depend on a format code, SFT5 or
' KLS1. Callers run InitBatchTable, then ReadBatchRecords from a comma-separated file, then
' ComputeBatchTable to fill the derived columns, then SaveBatchToFile, passing the same format
' code each time. Each step returns an error message, or an empty string on success.
' dtblFileFormats pairs each format code with display text.
Imports System.IO
Public Class ClassBatches
    ''' <summary>
    ''' Keyed on ValueID and filled by InitFileFormatsTable.
    ''' </summary>
    Public dtblFileFormats As New DataTable
    ''' <summary>
    ''' InitBatchTable replaces this table rather than clearing it, so any reference taken earlier
    ''' keeps pointing at the disposed table.
    ''' </summary>
    Public dtblBatch As New DataTable
    Public fileFormat As String
    ''' <summary>
    ''' The first row has an empty ValueID and DisplayID. Because ValueID is the primary key, codes
    ''' must be unique, and a second call throws because the columns already exist.
    ''' </summary>
    Public Sub InitFileFormatsTable()
        Dim col As DataColumn
        Dim keys(0) As DataColumn
        col = dtblFileFormats.Columns.Add("ValueID", GetType(String))
        keys(0) = col
        col = dtblFileFormats.Columns.Add("DisplayID", GetType(String))
        dtblFileFormats.PrimaryKey = keys
        Dim NewRow As DataRow
        NewRow = dtblFileFormats.NewRow
        NewRow("ValueID") = ""
        NewRow("DisplayID") = ""
        dtblFileFormats.Rows.Add(NewRow)
        NewRow = dtblFileFormats.NewRow
        NewRow("ValueID") = "SFT5"
        NewRow("DisplayID") = "Simple, 5 parameters: R, K, LS, C, P"
        dtblFileFormats.Rows.Add(NewRow)
        NewRow = dtblFileFormats.NewRow
        NewRow("ValueID") = "KLS1"
        NewRow("DisplayID") = "K-LS Calculated: R, K - 5 parmaters, LS - 3 parameters, C, P"
        dtblFileFormats.Rows.Add(NewRow)
    End Sub
    ''' <summary>
    ''' Column order matters because SaveBatchToFile reads columns 1–6 (SFT5) or 1–14 (KLS1) by
    ''' position, so SiteID must stay first and SEC last. SiteID is the primary key, so a duplicate
    ''' site is rejected when its row is added. An unrecognised format leaves a table with no
    ''' columns.
    ''' </summary>
    Public Function InitBatchTable(frmt As String) As String
        Dim ErrMsg As String = ""
        Try
            dtblBatch.Dispose()
            dtblBatch = New DataTable
            Dim col As DataColumn
            Dim keys(0) As DataColumn
            ' Trimming lets a padded code such as " SFT5" match.
            If frmt.Trim = "SFT5" Then
                col = dtblBatch.Columns.Add("SiteID", GetType(String))
                keys(0) = col
                col = dtblBatch.Columns.Add("R", GetType(Double))
                col = dtblBatch.Columns.Add("K", GetType(Double))
                col = dtblBatch.Columns.Add("LS", GetType(Double))
                col = dtblBatch.Columns.Add("C", GetType(Double))
                col = dtblBatch.Columns.Add("P", GetType(Double))
                col = dtblBatch.Columns.Add("A", GetType(Double))
                col = dtblBatch.Columns.Add("SEC", GetType(String))

                dtblBatch.PrimaryKey = keys
            ElseIf frmt.Trim = "KLS1" Then
                col = dtblBatch.Columns.Add("SiteID", GetType(String))
                keys(0) = col
                col = dtblBatch.Columns.Add("R", GetType(Double))
                col = dtblBatch.Columns.Add("SiltPct", GetType(Double))
                col = dtblBatch.Columns.Add("SandPct", GetType(Double))
                col = dtblBatch.Columns.Add("OrganicPct", GetType(Double))
                col = dtblBatch.Columns.Add("SSCode", GetType(Integer))
                col = dtblBatch.Columns.Add("PPClass", GetType(Integer))
                col = dtblBatch.Columns.Add("SlopeLengthM", GetType(Double))
                col = dtblBatch.Columns.Add("SlopeSteepnessPct", GetType(Double))
                col = dtblBatch.Columns.Add("RIRatio", GetType(String))
                col = dtblBatch.Columns.Add("C", GetType(Double))
                col = dtblBatch.Columns.Add("P", GetType(Double))
                col = dtblBatch.Columns.Add("K", GetType(Double))
                col = dtblBatch.Columns.Add("LS", GetType(Double))
                col = dtblBatch.Columns.Add("A", GetType(Double))
                col = dtblBatch.Columns.Add("SEC", GetType(String))
                dtblBatch.PrimaryKey = keys

            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return ErrMsg
    End Function
    ''' <summary>
    ''' Lines starting with # are skipped. Every other line is split on commas with empty fields
    ''' removed, so a blank field shifts the later values left. Fields are taken by position: SFT5
    ''' needs 6 and KLS1 needs 12. A and SEC, and for KLS1 also K and LS, are left for
    ''' ComputeBatchTable.
    ''' </summary>
    Public Function ReadBatchRecords(fileName As String, frmt As String) As String
        Dim ErrMsg = ""

        Dim srFile As StreamReader = Nothing
        Dim str As String
        Dim strarry() As String
        Dim strsplit() As Char = {","}
        Dim newRow As DataRow
        Try
            srFile = New StreamReader(fileName)
            str = srFile.ReadLine()
            ' Rows are cleared only after the file has opened, so a missing file leaves the
            ' current batch unchanged.
            dtblBatch.Clear()
            Do Until str Is Nothing
                If Left(str, 1) = "#" Then
                    str = srFile.ReadLine()
                Else
                    strarry = str.Split(strsplit, StringSplitOptions.RemoveEmptyEntries)
                    ' A bad line (too few fields, a non-numeric value or a duplicate SiteID) shows
                    ' a message box and is skipped, and reading carries on with the next line.
                    Try
                        If frmt.Trim = "SFT5" Then

                            newRow = dtblBatch.NewRow
                            newRow("SiteID") = strarry(0).Trim
                            newRow("R") = CType(strarry(1).Trim, Double)
                            newRow("K") = CType(strarry(2).Trim, Double)
                            newRow("LS") = CType(strarry(3).Trim, Double)
                            newRow("C") = CType(strarry(4).Trim, Double)
                            newRow("P") = CType(strarry(5).Trim, Double)
                            dtblBatch.Rows.Add(newRow)

                        ElseIf frmt.Trim = "KLS1" Then

                            newRow = dtblBatch.NewRow
                            newRow("SiteID") = strarry(0).Trim
                            newRow("R") = CType(strarry(1).Trim, Double)
                            newRow("SiltPct") = CType(strarry(2).Trim, Double)
                            newRow("SandPct") = CType(strarry(3).Trim, Double)
                            newRow("OrganicPct") = CType(strarry(4).Trim, Double)
                            newRow("SSCode") = CType(strarry(5).Trim, Double)
                            newRow("PPClass") = CType(strarry(6).Trim, Double)
                            newRow("SlopeLengthM") = CType(strarry(7).Trim, Double)
                            newRow("SlopeSteepnessPct") = CType(strarry(8).Trim, Double)
                            newRow("RIRatio") = CType(strarry(9).Trim, Double)
                            newRow("C") = CType(strarry(10).Trim, Double)
                            newRow("P") = CType(strarry(11).Trim, Double)
                            dtblBatch.Rows.Add(newRow)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    ' Both branches read the next line, so the loop ends when ReadLine returns
                    ' Nothing at end of file.
                    str = srFile.ReadLine()
                End If
            Loop
        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
            ' Closing in Finally releases the file even when reading fails partway.
            If srFile IsNot Nothing Then srFile.Close()
        End Try
        Return ErrMsg
    End Function
    ''' <summary>
    ''' One ClassCalc is reused for every row, with its inputs set as properties before each Get
    ''' call. Soil loss A is R×K×LS×C×P rounded to 3 places; for example, 100×0.3×1.2×0.2×0.5 gives
    ''' 3.6. For KLS1 rows, K and LS are computed first from the soil and slope inputs.
    ''' </summary>
    Public Function ComputeBatchTable(frmt As String) As String
        Dim ErrMsg As String = ""
        Dim sClass As String
        Try
            Dim objCalc As New ClassCalc
            For Each row In dtblBatch.Rows
                If frmt.Trim = "SFT5" Then
                    row("A") = Math.Round(CDbl(row("R")) * CDbl(row("K")) * CDbl(row("LS")) * CDbl(row("C")) * CDbl(row("P")), 3)
                    ' GetSoilErosionClass returns an empty string on success, after which the
                    ' class is read from SoilErrosionClass. Any other return is error text, which
                    ' is stored in SEC behind an "!Error: " prefix so the batch continues.
                    sClass = objCalc.GetSoilErosionClass(row("A"))
                    If sClass <> "" Then
                        row("SEC") = "!Error: " & sClass
                    Else
                        row("SEC") = objCalc.SoilErrosionClass
                    End If
                ElseIf frmt.Trim = "KLS1" Then
                    ' Each range check throws at the first bad input, which ends the whole loop at
                    ' this row. Earlier rows keep their results and later rows stay uncomputed.
                    objCalc.PctSilt = CType(row("SiltPct"), Double)
                    If objCalc.PctSilt < 0 Or objCalc.PctSilt > 100 Then
                        Throw New Exception("Incorrect percent of silt and very fine sand value!")
                    End If
                    objCalc.PctSand = CType(row("SandPct"), Double)
                    If objCalc.PctSand < 0 Or objCalc.PctSand > 100 Then
                        Throw New Exception("Incorrect percent of sand!")
                    End If
                    ' Silt and sand are checked one by one and then together, so 60 and 50 each
                    ' pass alone but fail as a total of 110.
                    If objCalc.PctSand + objCalc.PctSilt > 100 Then
                        Throw New Exception("Incorrect percent of silt and sand values! Total is greater than 100!")
                    End If
                    objCalc.PctOM = CType(row("OrganicPct"), Double)
                    If objCalc.PctOM < 0 Or objCalc.PctOM > 100 Then
                        Throw New Exception("Incorrect percent of organic matter!")
                    End If
                    objCalc.SSCode = CType(row("SSCode"), Integer)
                    If objCalc.SSCode < 1 Or objCalc.SSCode > 4 Then
                        Throw New Exception("Incorrect Soil Structure Code!")
                    End If
                    objCalc.PPCode = CType(row("PPClass"), Integer)
                    If objCalc.PPCode < 1 Or objCalc.PPCode > 6 Then
                        Throw New Exception("Incorrect Profile Permeability Class!")
                    End If
                    ' K is read from KValue after GetKValue runs, so all five soil properties must
                    ' be set before this call.
                    objCalc.GetKValue()
                    row("K") = objCalc.KValue

                    objCalc.SlopeSteepness = CType(row("SlopeSteepnessPct"), Double)
                    ' A steepness of 100 percent is rejected, while slope length has no upper
                    ' limit.
                    If objCalc.SlopeSteepness < 0 Or objCalc.SlopeSteepness >= 100 Then
                        Throw New Exception("Incorrect slope steepness!")
                    End If
                    objCalc.SlopeLength = CType(row("SlopeLengthM"), Double)
                    If objCalc.SlopeLength < 0 Then
                        Throw New Exception("Incorrect slope length!")
                    End If
                    ' RIRatio is stored as text and must convert to an Integer from 0 to 3. Text
                    ' that does not convert throws and ends the batch.
                    objCalc.SlopeRillRatio = CType(row("RIRatio"), Integer)
                    If objCalc.SlopeRillRatio < 0 Or objCalc.SlopeRillRatio > 3 Then
                        Throw New Exception("Incorrect rill/interrill ratio!")
                    End If

                    ' Returns an empty string on success, as GetSoilErosionClass does. Its error
                    ' text is thrown here, which ends the batch rather than just marking the row.
                    sClass = objCalc.GetLSValue_RUSLE_FAC
                    If sClass = "" Then
                        row("LS") = Math.Round(objCalc.LS_RUSLE_FAC, 5)
                    Else
                        Throw New Exception(sClass)
                    End If

                    ' Uses the K and LS values just written to this row.
                    row("A") = Math.Round(CDbl(row("R")) * CDbl(row("K")) * CDbl(row("LS")) * CDbl(row("C")) * CDbl(row("P")), 3)
                    sClass = objCalc.GetSoilErosionClass(row("A"))
                    If sClass <> "" Then
                        row("SEC") = "!Error: " & sClass
                    Else
                        row("SEC") = objCalc.SoilErrosionClass
                    End If

                End If
            Next
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return ErrMsg
    End Function
    ''' <summary>
    ''' Writes a # header, which ReadBatchRecords treats as a comment, then one line per row:
    ''' SiteID, the numeric columns in "G" format, and SEC. The file is created or overwritten
    ''' before the Try, so an unrecognised format leaves it empty. ComputeBatchTable must have
    ''' filled A and SEC first; an empty cell makes the conversion throw, which leaves the file
    ''' partly written.
    ''' </summary>
    Public Function SaveBatchToFile(fName As String, frmt As String) As String
        Dim ErrMsg As String = ""
        Dim sw As New StreamWriter(fName)
        Dim val As Double
        Dim siteID, sClass As String
        Dim numOfRecs As Integer = dtblBatch.Rows.Count
        Dim i As Integer
        Try
            If frmt.Trim = "SFT5" Then
                sw.Write("#SiteID,R,K,LS,C,P,Potential Soil Loss (Tonne/Hectare/Year),Soil Erosion Class")
                sw.Write(sw.NewLine)
                For i = 0 To numOfRecs - 1
                    siteID = dtblBatch.Rows(i)("SiteID")
                    sClass = dtblBatch.Rows(i)("SEC")
                    sw.Write(siteID)
                    sw.Write(",")
                    ' Columns 1–6 are R, K, LS, C, P and A. SEC, column 7, is written after the
                    ' loop without a trailing comma.
                    For j = 1 To 6
                        val = dtblBatch.Rows(i)(j)
                        sw.Write(Format(val, "G"))
                        sw.Write(",")
                    Next
                    sw.Write(sClass)
                    sw.Write(sw.NewLine)
                Next
            ElseIf frmt.Trim = "KLS1" Then
                sw.Write("#SiteID,R,Silt (%),Sand (%),Organic Matter (%),Soil Structure Code ,Profile Permeability Class,Slope Length (m),Slope Steepness (%),Rill/Interrill Ratio (0-3),C,P, K Calculated, LS Calculated, Potential Soil Loss (Tonne/Hectare/Year),Soil Erosion Class")
                sw.Write(sw.NewLine)
                For i = 0 To numOfRecs - 1
                    siteID = dtblBatch.Rows(i)("SiteID")
                    sClass = dtblBatch.Rows(i)("SEC")
                    sw.Write(siteID)
                    sw.Write(",")
                    ' Columns 1–14 run from R through A, covering the inputs, C, P and the
                    ' computed K, LS and A values.
                    For j = 1 To 14
                        val = dtblBatch.Rows(i)(j)
                        sw.Write(Format(val, "G"))
                        sw.Write(",")
                    Next
                    sw.Write(sClass)
                    sw.Write(sw.NewLine)
                Next
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
            ' Closing flushes the buffered output, including when writing stopped on an error.
            sw.Close()
        End Try
        Return ErrMsg
    End Function
End Class
