' Connects the main form's batch grid, licence-entry fields and C/P-factor pickers to two shared
' objects, `batch` and `calc`, plus a `ClassActivation` made per update. The batch flow runs from
' the compute button through `batch.ComputeBatchTable` into `batch.dtblBatch`, which the grid then
' shows and the CSV button writes out, with the same format code from ComboBox_FileFormat passed
' at both steps. The C-value pickers cascade: a choice makes `calc` rebuild a dependent lookup
' table, and the next combo is rebound to it. Most handlers return early while `formLoading` is
' set. Calls into `calc` and `batch` report failure as a non-empty string, which is rethrown and
' shown in a message box.
Partial Public Class Form_Main
    Inherits Form

    ' ===============================
    '   Initialize Batch DataGridView dimensions and style
    ' ===============================

    Public Sub InitDGVBatch(fmt As String)

        ' ----------
        '   Initialize DataGridView objects with columns
        ' ----------

        With DataGridView_Batch

            ' These style settings apply to every format. Only a trimmed "SFT5" or "KLS1" gets a
            ' column layout; any other value leaves the columns as they are.
            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .DefaultCellStyle.SelectionBackColor = Color.LightCyan
            .DefaultCellStyle.SelectionForeColor = Color.Black

            ' Cells holding null or DBNull display "-" instead of appearing blank.
            .DefaultCellStyle.NullValue = "-"

            ' Users cannot type into cells; only code can change the values.
            .EditMode = DataGridViewEditMode.EditProgrammatically

            .MultiSelect = False
            .RowHeadersVisible = True
            .ColumnHeadersVisible = True
            .EnableHeadersVisualStyles = False

            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False

            ' The match is exact and case-sensitive after trimming, so "sft5" falls through both
            ' branches.
            If fmt.Trim = "SFT5" Then

                '  Set column order
                .Columns("SiteID").DisplayIndex = 0
                ' Columns are looked up by name, so the grid must already be bound to a table with
                ' these column names before this method is called. DisplayIndex changes only the
                ' on-screen order.
                .Columns("R").DisplayIndex = 1
                .Columns("K").DisplayIndex = 2
                .Columns("LS").DisplayIndex = 3
                .Columns("C").DisplayIndex = 4
                .Columns("P").DisplayIndex = 5
                .Columns("A").DisplayIndex = 6
                .Columns("SEC").DisplayIndex = 7

                '  Set column headers and widths
                .Columns(0).HeaderText = "Site ID"
                ' Numeric indexes address the collection's own column order, not the DisplayIndex
                ' set above. The headers below match only if the bound table lists SiteID, R, K,
                ' LS, C, P, A, SEC in that order.
                .Columns(0).Width = 110

                .Columns(1).HeaderText = "R Value"
                .Columns(1).Width = 90

                .Columns(2).HeaderText = "K Value"
                .Columns(2).Width = 90

                .Columns(3).HeaderText = "LS Value"
                .Columns(3).Width = 90

                .Columns(4).HeaderText = "C Value"
                .Columns(4).Width = 90

                .Columns(5).HeaderText = "P Value"
                .Columns(5).Width = 90

                ' The embedded line break splits the soil-loss header into two lines of text.
                .Columns(6).HeaderText = "Potential Soil Loss" & vbNewLine & " Tonne/Hectare/Year"
                .Columns(6).Width = 140

                .Columns(7).HeaderText = "Soil Erosion Class"
                .Columns(7).Width = 140

                ' Headers are centred. EnableHeadersVisualStyles = False above lets the grid use
                ' these header styles instead of the system theme.
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' The text columns, Site ID and erosion class, are left-aligned. The numeric
                ' columns are centred.
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ElseIf fmt.Trim = "KLS1" Then

                '  Set column order
                .Columns("SiteID").DisplayIndex = 0
                ' In the KLS1 layout the raw soil and slope inputs come first. They are followed
                ' by C and P, then by the calculated K and LS, and finally by soil loss A and
                ' class SEC.
                .Columns("R").DisplayIndex = 1
                .Columns("SiltPct").DisplayIndex = 2
                .Columns("SandPct").DisplayIndex = 3
                .Columns("OrganicPct").DisplayIndex = 4
                .Columns("SSCode").DisplayIndex = 5
                .Columns("PPClass").DisplayIndex = 6
                .Columns("SlopeLengthM").DisplayIndex = 7
                .Columns("SlopeSteepnessPct").DisplayIndex = 8
                .Columns("RIRatio").DisplayIndex = 9
                .Columns("C").DisplayIndex = 10
                .Columns("P").DisplayIndex = 11
                .Columns("K").DisplayIndex = 12
                .Columns("LS").DisplayIndex = 13
                .Columns("A").DisplayIndex = 14
                .Columns("SEC").DisplayIndex = 15

                '  Set column headers and widths
                .Columns(0).HeaderText = "Site ID"
                ' As in SFT5, indexes 0 to 15 assume the bound table's column order equals the
                ' display order set above.
                .Columns(0).Width = 100

                .Columns(1).HeaderText = "R Value"
                .Columns(1).Width = 80

                .Columns(2).HeaderText = "Silt and vfs (%)"
                .Columns(2).Width = 80

                .Columns(3).HeaderText = "Sand (%)"
                .Columns(3).Width = 80

                .Columns(4).HeaderText = "Organic (%)"
                .Columns(4).Width = 80

                .Columns(5).HeaderText = "Soil Structure Code"
                .Columns(5).Width = 80

                .Columns(6).HeaderText = "Profile Permeability Class"
                .Columns(6).Width = 80

                .Columns(7).HeaderText = "Slope Length (m)"
                .Columns(7).Width = 80

                .Columns(8).HeaderText = "Slope Steepness (%)"
                .Columns(8).Width = 100

                .Columns(9).HeaderText = "Rill/Interrill Ratio"
                .Columns(9).Width = 80

                .Columns(10).HeaderText = "C Value"
                .Columns(10).Width = 80

                .Columns(11).HeaderText = "P Value"
                .Columns(11).Width = 80

                .Columns(12).HeaderText = "K Value (Calculated)"
                .Columns(12).Width = 80

                .Columns(13).HeaderText = "LS Value (Calculated)"
                .Columns(13).Width = 80

                ' The soil-loss header wraps onto two lines here too, so it is given a wider
                ' column.
                .Columns(14).HeaderText = "Potential Soil Loss" & vbNewLine & " Tonne/Hectare/Year"
                .Columns(14).Width = 140

                .Columns(15).HeaderText = "Soil Erosion Class"
                .Columns(15).Width = 140

                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The last column, the erosion class, is text and is left-aligned like Site ID.
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End If

        End With


    End Sub


    ''' <summary>
    ''' ComputeBatchTable receives the selected format code and returns an empty string on success.
    ''' A non-empty message becomes an exception, so on failure the grid is not rebound and keeps
    ''' its previous contents.
    ''' </summary>
    Private Sub Button_CalcBatch_Click(sender As Object, e As EventArgs) _
            Handles Button_CalcBatch.Click

        Try

            Dim errMsg As String = ""

            errMsg = batch.ComputeBatchTable(ComboBox_FileFormat.SelectedValue)

            If errMsg <> "" Then Throw New Exception(errMsg)

            DataGridView_Batch.DataSource = batch.dtblBatch

            ' Saving is enabled only once a computed table has at least one row.
            If batch.dtblBatch.Rows.Count > 0 Then Button_SaveBatchToCSV.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button_SaveBatchToCSV_Click(sender As Object, e As EventArgs) _
            Handles Button_SaveBatchToCSV.Click


        Dim fd As New SaveFileDialog()

        fd.Title = "Save CSV File"
        ' The start folder joins the application folder and the dfOutputDir setting with "/".
        fd.InitialDirectory = My.Application.Info.DirectoryPath & "/" & My.Settings.dfOutputDir
        fd.Filter = "CSV file (*.csv)|*.csv"
        fd.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        fd.RestoreDirectory = True


        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The same format code used to compute the table is passed here, so the saved file's
            ' layout matches the grid. An empty return means success.
            Dim errMsg As String = batch.SaveBatchToFile(fd.FileName, ComboBox_FileFormat.SelectedValue)

            If errMsg <> "" Then MsgBox(errMsg)

        End If

    End Sub

    Private Sub Button_About_Click(sender As Object, e As EventArgs) _
            Handles Button_About.Click

        ' Opens the About form modally through its default instance.
        Form_About.ShowDialog()

    End Sub

    Private Sub Button_SaveTxt_Click(sender As Object, e As EventArgs) _
            Handles Button_SaveTxt.Click

        Dim fd As New SaveFileDialog()

        fd.Title = "Save TXT File"
        fd.InitialDirectory = My.Application.Info.DirectoryPath & "/" & My.Settings.dfOutputDir
        fd.DefaultExt = "*.txt"
        fd.Filter = "TXT Files|*.txt"
        fd.FilterIndex = 1
        fd.RestoreDirectory = True

        ' `And` evaluates both operands. The file is written only when the user confirmed and a
        ' name is present.
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK And fd.FileName.Length > 0 Then

            ' PlainText writes only the text of the output box and drops its formatting.
            RichTextBox_Output.SaveFile(fd.FileName, RichTextBoxStreamType.PlainText)

        End If

    End Sub

    ''' <summary>
    ''' Edit mode unlocks both fields and swaps Edit for Update and Cancel. Update and Cancel each
    ''' restore the locked state.
    ''' </summary>
    Private Sub Button_EditPK_Click(sender As Object, e As EventArgs) _
           Handles Button_EditPK.Click

        ' Turn on edit mode for textboxes

        TextBox_ProductKey.ReadOnly = False
        TextBox_ActivationCode.ReadOnly = False
        Button_UpdatePK.Visible = True
        Button_CancelPK.Visible = True
        Button_EditPK.Visible = False

    End Sub

    Private Sub Button_UpdatePK_Click(sender As Object, e As EventArgs) _
        Handles Button_UpdatePK.Click

        ' Only `IsRegistered` decides the outcome. The message that CheckLicense returns is stored
        ' in `msg` and then not read.
        Dim pk As String, ac As String, msg As String, IsRegistered As Boolean = False
        Dim activation As New ClassActivation()

        Try

            pk = TextBox_ProductKey.Text.Trim()
            ac = TextBox_ActivationCode.Text.Trim()

            msg = activation.CheckLicense(pk, ac, IsRegistered)

            ' On rejection nothing is saved and the fields stay editable, so the user can correct
            ' them or press Cancel.
            If IsRegistered = False Then Throw New Exception("Invalid product key or activation code!")

            ' The values are persisted to user settings, so Cancel and later sessions read the
            ' accepted pair.
            My.Settings.ProductKey = pk
            My.Settings.ActivationCode = ac
            My.Settings.Save()

            ' Writing the trimmed values back removes any surrounding spaces from the displayed
            ' fields.
            TextBox_ProductKey.Text = pk
            TextBox_ActivationCode.Text = ac

            TextBox_ProductKey.ReadOnly = True
            TextBox_ActivationCode.ReadOnly = True

            Button_UpdatePK.Visible = False
            Button_CancelPK.Visible = False
            Button_EditPK.Visible = True

            Label_LicenseStatus.Text = "Software is activated"
            Label_ErrorMain.Text = ""

            ' After a successful activation the label is set to activated and EnableMainControls
            ' is called.
            EnableMainControls()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub Button_CancelPK_Click(sender As Object, e As EventArgs) _
            Handles Button_CancelPK.Click

        ' Cancel throws away the edits by reloading the last saved pair from settings.
        TextBox_ProductKey.Text = My.Settings.ProductKey
        TextBox_ActivationCode.Text = My.Settings.ActivationCode

        TextBox_ProductKey.ReadOnly = True
        TextBox_ActivationCode.ReadOnly = True

        Button_UpdatePK.Visible = False
        Button_CancelPK.Visible = False
        Button_EditPK.Visible = True

    End Sub

    Private Sub ComboBox_FieldCrop_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboBox_FieldCrop.SelectedIndexChanged

        ' The guard skips work while the combos are bound during form load, because binding raises
        ' this event.
        If formLoading Then Exit Sub

        ' A selected value of 0 in either combo counts as "nothing chosen" and clears the result.
        ' `Or` evaluates both comparisons.
        If ComboBox_TillType.SelectedValue = 0 Or ComboBox_FieldCrop.SelectedValue = 0 Then

            TextBox_CValueAgriculture.Text = ""

        Else

            ' `params(1)` declares two elements. Their order, crop then tillage, must match the
            ' composite primary key of dtblCValuesAgriculture for Rows.Find to match.
            Dim params(1) As Object

            params(0) = ComboBox_FieldCrop.SelectedValue
            params(1) = ComboBox_TillType.SelectedValue

            ' Find returns Nothing when no row has this crop/tillage pair. Every non-zero pair
            ' offered by the combos therefore needs a row, or the next line fails.
            Dim dr As DataRow = calc.dtblCValuesAgriculture.Rows.Find(params)

            TextBox_CValueAgriculture.Text = dr("CValue")

        End If

    End Sub

    ''' <summary>
    ''' Binds the P-value table from `calc` to its grid and styles it like the batch grid. Columns
    ''' are addressed by position, so the table's first three columns must be type, comment and
    ''' value.
    ''' </summary>
    Private Sub InitDGVPValue()

        DataGridView_PValue.DataSource = calc.dtblPValues

        With DataGridView_PValue

            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .DefaultCellStyle.SelectionBackColor = Color.LightCyan
            .DefaultCellStyle.SelectionForeColor = Color.Black

            .DefaultCellStyle.NullValue = "-"

            .EditMode = DataGridViewEditMode.EditProgrammatically

            .MultiSelect = False
            .RowHeadersVisible = True
            .ColumnHeadersVisible = True
            .EnableHeadersVisualStyles = False

            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False

            .Columns(0).HeaderText = "Type"
            .Columns(0).Width = 92

            .Columns(1).HeaderText = "Comment"
            .Columns(1).Width = 152

            .Columns(2).HeaderText = "Value"
            .Columns(2).Width = 72

            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' The fourth column of the bound table is hidden from the user.
            .Columns(3).Visible = False

        End With

    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both the button being checked and the one being cleared. The Checked
    ''' test lets only the newly selected button switch the panels.
    ''' </summary>
    Private Sub RadioButton_PValue_CheckedChanged(sender As Object, e As EventArgs) _
            Handles RadioButton_PValue.CheckedChanged

        If RadioButton_PValue.Checked Then

            Panel_PValue.Visible = True
            Panel_PValueCalculated.Visible = False
            Panel_PValueAdd.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' The calculated mode shows the calculated panel together with the panel for adding practice
    ''' rows.
    ''' </summary>
    Private Sub RadioButton_PValueCalculated_CheckedChanged(sender As Object, e As EventArgs) _
            Handles RadioButton_PValueCalculated.CheckedChanged

        If RadioButton_PValueCalculated.Checked Then

            Panel_PValue.Visible = False
            Panel_PValueCalculated.Visible = True
            Panel_PValueAdd.Visible = True

        End If

    End Sub


    Private Sub Button_PValueAdd_Click(sender As Object, e As EventArgs) _
            Handles Button_PValueAdd.Click

        Dim p_type As String = ""
        Dim comment As String = ""

        Try

            ' `If(..., "")` turns a missing selection into an empty string, so the next check
            ' reports it instead of failing on Nothing.
            p_type = If(ComboBox_PValueType.SelectedItem, "").ToString().Trim()
            comment = TextBox_PValueComment.Text.Trim()

            If p_type = "" Then Throw New Exception("Please, select Practice Type!")
            ' Only the "Other" practice type requires a comment.
            If p_type = "Other" And comment = "" Then Throw New Exception("Please, provide comment!")

            ' The text is converted implicitly to Double. Non-numeric text throws, and the Catch
            ' below shows the exception's message.
            Dim val As Double = TextBox_PValueAdd.Text.Trim()

            ' Only values strictly between 0 and 1 are accepted. For example, 0.8 passes, while 0
            ' and 1 are rejected.
            If val <= 0 Or val >= 1 Then Throw New Exception("Incorrect P Value!")

            Dim msg As String = calc.AddPValueRow(p_type, comment, val)

            If msg <> "" Then Throw New Exception(msg)

            ' After each added row the displayed total is refreshed from `calc`.
            Dim p_total As Double = calc.GetPValueTotal()
            TextBox_PValueCalc.Text = p_total

            ' Inputs are cleared only after a successful add, so on any error the user keeps what
            ' they typed.
            ComboBox_PValueType.SelectedItem = ""
            TextBox_PValueComment.Text = ""
            TextBox_PValueAdd.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ComboBox_CVCanopyCover_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboBox_CVCanopyCover.SelectedIndexChanged

        Try

            If formLoading Then Exit Sub

            ' The selected canopy-cover id is used as a single-column primary key to fetch its
            ' RangeID. The duff-cover choices depend on that range.
            Dim CanopyCoverId As Integer = ComboBox_CVCanopyCover.SelectedValue
            Dim CCRangeId As Integer = calc.dtblCVCanopyCover.Rows.Find(CanopyCoverId)("RangeID")

            ' Rebuilds calc.dtblCVDuffCover for the range before the duff combo is rebound to it.
            calc.InitCVDuffCoverTable(CCRangeId)

            ComboBox_CVDuffCover.DataSource = calc.dtblCVDuffCover
            ComboBox_CVDuffCover.ValueMember = "ValueId"
            ComboBox_CVDuffCover.DisplayMember = "DisplayID"
            ComboBox_CVDuffCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVDuffCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ' Choosing value 0 changes the duff combo's selection, which raises its handler below.
            ' For 0, that handler clears the forest C value.
            ComboBox_CVDuffCover.SelectedValue = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ComboBox_CVDuffCover_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboBox_CVDuffCover.SelectedIndexChanged

        Try

            If formLoading Then Exit Sub

            Dim msg As String = ""

            ' Both ids are read fresh from the combos, and the range is looked up again the same
            ' way as in the canopy handler.
            Dim CanopyCoverId As Integer = ComboBox_CVCanopyCover.SelectedValue
            Dim DuffCoverId As Integer = ComboBox_CVDuffCover.SelectedValue

            Dim CCRangeId As Integer = calc.dtblCVCanopyCover.Rows.Find(CanopyCoverId)("RangeID")

            ' Any zero among canopy id, duff id or range counts as an incomplete choice and clears
            ' the result instead of computing.
            If CanopyCoverId = 0 Or DuffCoverId = 0 Or CCRangeId = 0 Then

                TextBox_CValueForest.Text = ""

            Else

                ' GetCValueForest returns an empty string on success and leaves its result in
                ' calc.CValue.
                msg = calc.GetCValueForest(CanopyCoverId, DuffCoverId, CCRangeId)

                If msg <> "" Then Throw New Exception(msg)

                TextBox_CValueForest.Text = calc.CValue

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub ComboBox_CVegCanopyType_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboBox_CVegCanopyType.SelectedIndexChanged

        If formLoading Then Exit Sub

        ' The "NC" canopy type takes no percent cover. Forcing 0 and disabling the combo matches
        ' the rule in CollectDataCValuePermPasture that only types other than "NC" need a percent.
        If ComboBox_CVegCanopyType.SelectedValue = "NC" Then

            ComboBox_CPercentVegCanopyCover.SelectedValue = 0
            ComboBox_CPercentVegCanopyCover.Enabled = False

        Else

            ComboBox_CPercentVegCanopyCover.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' The calculation runs in two stages: the combo values are first copied into `calc` and
    ''' checked, then calc.GetCValuePermPasture computes from them. Either stage can stop the run
    ''' with a message.
    ''' </summary>
    Private Sub Button_CValuePermPastureCalc_Click(sender As Object, e As EventArgs) _
            Handles Button_CValuePermPastureCalc.Click

        Try

            Dim errMsg As String = ""

            errMsg = CollectDataCValuePermPasture()

            If errMsg <> "" Then Throw New Exception(errMsg)

            errMsg = calc.GetCValuePermPasture()

            If errMsg <> "" Then Throw New Exception(errMsg)

            TextBox_CValuePermPasture.Text = calc.CValue

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the four pasture inputs into `calc` in order and stops at the first missing one. It
    ''' returns that message, or an empty string when all checks pass. The ground-cover percent is
    ''' copied without a check.
    ''' </summary>
    Private Function CollectDataCValuePermPasture() As String

        Dim errMsg As String = ""

        Try

            calc.CVegCanopyType = ComboBox_CVegCanopyType.SelectedValue

            If calc.CVegCanopyType.Trim = "" Then Throw New Exception("Please select Vegetative Canopy Type!")

            calc.CPercentVegCanopyCover = ComboBox_CPercentVegCanopyCover.SelectedValue

            ' A percent of 0 is rejected only when the canopy type is not "NC".
            If calc.CVegCanopyType <> "NC" And calc.CPercentVegCanopyCover = 0 Then Throw New Exception(
                    "Please select Vegetative Canopy Percent Cover!")

            calc.CGroundCoverType = ComboBox_CGroundCoverType.SelectedValue

            If calc.CGroundCoverType.Trim = "" Then Throw New Exception(
                    "Please select Soil Surface Cover Type!")

            calc.CPercentGroundCover = ComboBox_CPercentGroundCover.SelectedValue

        Catch ex As Exception
            errMsg = ex.Message
        End Try

        Return errMsg

    End Function

    Private Sub ComboBox_CTypeOfMulch_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboBox_CTypeOfMulch.SelectedIndexChanged

        If formLoading Then Exit Sub

        Try

            ' A new mulch type rebuilds the mulch-rate list and the land-slope list, and leaves
            ' both unselected.
            Dim TypeOfMulch As String = ComboBox_CTypeOfMulch.SelectedValue

            calc.InitCMulchRateTable(TypeOfMulch)

            ComboBox_CMulchRate.DataSource = calc.dtblCMulchRate
            ComboBox_CMulchRate.ValueMember = "ValueId"
            ComboBox_CMulchRate.DisplayMember = "DisplayID"
            ComboBox_CMulchRate.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CMulchRate.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CMulchRate.SelectedIndex = -1

            ' Until a rate is chosen, the slope table is built with 0 as the rate.
            calc.InitCLandSlopePercentTable(TypeOfMulch, 0)

            ComboBox_CLandSlopePercent.DataSource = calc.dtblCLandSlopePercent
            ComboBox_CLandSlopePercent.ValueMember = "ValueId"
            ComboBox_CLandSlopePercent.DisplayMember = "DisplayID"
            ComboBox_CLandSlopePercent.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CLandSlopePercent.AutoCompleteSource = AutoCompleteSource.ListItems
            ' SelectedIndex = -1 leaves the slope combo empty, so the user must pick again after
            ' the mulch type changes.
            ComboBox_CLandSlopePercent.SelectedIndex = -1

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub


    Private Sub ComboBox_CMulchRate_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboBox_CMulchRate.SelectedIndexChanged

        If formLoading Then Exit Sub

        ' The slope choices depend on both the mulch type and the selected rate, so both are
        ' passed when the slope table is rebuilt.
        Dim TypeOfMulch As String = ComboBox_CTypeOfMulch.SelectedValue
        Dim MulchRate As String = ComboBox_CMulchRate.SelectedValue

        calc.InitCLandSlopePercentTable(TypeOfMulch, MulchRate)

        ComboBox_CLandSlopePercent.DataSource = calc.dtblCLandSlopePercent
        ComboBox_CLandSlopePercent.ValueMember = "ValueId"
        ComboBox_CLandSlopePercent.DisplayMember = "DisplayID"
        ComboBox_CLandSlopePercent.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox_CLandSlopePercent.AutoCompleteSource = AutoCompleteSource.ListItems
        ' As with a new mulch type, the slope selection is reset to empty after the list is
        ' rebuilt.
        ComboBox_CLandSlopePercent.SelectedIndex = -1


    End Sub

End Class
