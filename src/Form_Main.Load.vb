' Sets up the main form of a soil erosion calculator when it opens, and computes the erosion
' result A when Button_Go is clicked. On load, each lookup table is filled, either by the Init
' methods here or by methods on calc and batch, and is then bound to its drop-down list with a
' blank, zero or first entry selected. Panels are then shown or hidden for the starting view, the
' help page is opened, and the license or evaluation result decides whether DisableMainControls
' turns off the main action controls. Button_Go_Click validates with CheckInput, reads values with
' GetData, multiplies the R, K, LS, C and P factors into A, and asks calc for the erosion class
' before writing a text report.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Load main form event
    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' One Try covers the whole load. An exception at any step shows its message and skips
        ' every later step, including the license check and the final reset of formLoading.
        Try
            'Load datasources
            '-----------------------------------
            InitSSCodeTable() 'Soil Structure Code list for K Value
            ' Each table must be filled before it becomes a DataSource. Binding it first and
            ' filling it afterwards would leave SelectedValue below with no matching row at the
            ' moment it is set.
            ComboBox_SSCode.DataSource = dtblSSCodes
            ComboBox_SSCode.ValueMember = "ValueId"
            ComboBox_SSCode.DisplayMember = "DisplayID"
            ComboBox_SSCode.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_SSCode.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_SSCode.AutoCompleteMode = AutoCompleteMode.Append
            ' The empty string matches the blank first row that InitSSCodeTable adds, so the list
            ' opens with nothing chosen.
            ComboBox_SSCode.SelectedValue = ""
            '-----------------------------------

            InitPPCComboBox() 'Permeability Profile Codes for KValue
            ComboBox_PPCode.DataSource = dtblPPCodes
            ComboBox_PPCode.ValueMember = "ValueId"
            ComboBox_PPCode.DisplayMember = "DisplayID"
            ComboBox_PPCode.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_PPCode.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_PPCode.AutoCompleteMode = AutoCompleteMode.Append
            ' Same binding pattern as the soil structure list: the empty string selects the blank
            ' first row added by InitPPCComboBox.
            ComboBox_PPCode.SelectedValue = ""

            ' Rill ratio data comes from dtblRRCodes, filled by a method not defined in this file;
            ' the blank SelectedValue below assumes that table has a row whose ValueID is an empty
            ' string.
            InitRillRatioComboBox() 'Load Rill Ratio list data for R Value - A and B
            ComboBox_RillRatio.DataSource = dtblRRCodes
            ComboBox_RillRatio.ValueMember = "ValueId"
            ComboBox_RillRatio.DisplayMember = "DisplayID"
            ComboBox_RillRatio.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_RillRatio.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_RillRatio.AutoCompleteMode = AutoCompleteMode.Append
            ComboBox_RillRatio.SelectedValue = ""

            ' This list has its own table, dtblRRCodes2, so its selection does not move the R
            ' value rill ratio list.
            InitRillRatioComboBox2() 'Rill ratio list for Irrigular slope profile LS Value calculation
            ComboBox_IrregSlopeRillInterrill.DataSource = dtblRRCodes2
            ComboBox_IrregSlopeRillInterrill.ValueMember = "ValueId"
            ComboBox_IrregSlopeRillInterrill.DisplayMember = "DisplayID"
            ComboBox_IrregSlopeRillInterrill.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_IrregSlopeRillInterrill.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_IrregSlopeRillInterrill.AutoCompleteMode = AutoCompleteMode.Append
            ComboBox_IrregSlopeRillInterrill.SelectedValue = ""

            InitNumOfSegmentsComboBox() 'Load Num of slope segments for LS Value calculation
            ComboBox_IrregSlopeNumOfSegments.DataSource = dtblNumOfSegments
            ComboBox_IrregSlopeNumOfSegments.ValueMember = "ValueId"
            ComboBox_IrregSlopeNumOfSegments.DisplayMember = "DisplayID"
            ComboBox_IrregSlopeNumOfSegments.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_IrregSlopeNumOfSegments.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_IrregSlopeNumOfSegments.AutoCompleteMode = AutoCompleteMode.Append
            ' Unlike the lists above, this one starts on the row whose value is the string "2"
            ' rather than on a blank row.
            ComboBox_IrregSlopeNumOfSegments.SelectedValue = "2"
            ' Runs after the segment count has been selected, so the irregular slope controls
            ' begin hidden.
            HideLSIrregSlopeControls()

            InitTextureClassComboBox() 'Load soil surface textures for K value selection
            ComboBox_TextureClass.DataSource = dtblTextureClasses
            ComboBox_TextureClass.ValueMember = "ValueId"
            ComboBox_TextureClass.DisplayMember = "DisplayID"
            ComboBox_TextureClass.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_TextureClass.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_TextureClass.AutoCompleteMode = AutoCompleteMode.Append
            ' The value is the integer 0 while the ValueID column holds strings; the blank row's
            ' ValueID is the empty string.
            ComboBox_TextureClass.SelectedValue = 0

            InitPctOMComboBox() 'Load Percent Organic matter selection for K value
            ComboBox_PctOM.DataSource = dtblPctOM
            ComboBox_PctOM.ValueMember = "ValueId"
            ComboBox_PctOM.DisplayMember = "DisplayID"
            ComboBox_PctOM.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_PctOM.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_PctOM.AutoCompleteMode = AutoCompleteMode.Append
            ' Same pattern as the texture list: the integer 0 is given while the ValueID values
            ' are strings.
            ComboBox_PctOM.SelectedValue = 0

            'Load DataSources from Class_Calc
            calc.InitTillTypeTable() 'Tillage types for Cultivated agriculture
            ' Tables for the agriculture C value live on calc, so calc's Init methods must run
            ' before calc.dtblFieldCrop and calc.dtblTillType are bound below.
            calc.InitFieldCropTable()
            calc.InitCValuesAgricultureTable()

            'Load datasource for Field Crop types for agriculture C value
            ComboBox_FieldCrop.DataSource = calc.dtblFieldCrop
            ' These lists key on FieldCropCode and FieldCropName, column names set by calc rather
            ' than the ValueID and DisplayID pair used by the tables built in this file.
            ComboBox_FieldCrop.ValueMember = "FieldCropCode"
            ComboBox_FieldCrop.DisplayMember = "FieldCropName"
            ComboBox_FieldCrop.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_FieldCrop.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_FieldCrop.SelectedValue = 0
            ComboBox_TillType.DataSource = calc.dtblTillType
            ComboBox_TillType.ValueMember = "TillTypeCode"
            ComboBox_TillType.DisplayMember = "TillTypeName"
            ComboBox_TillType.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_TillType.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_TillType.SelectedValue = 0

            'Load datasources for construction activity C value
            calc.InitCVSitePrepTable()
            calc.InitCVMulchCoverTable()
            calc.InitCVSoilConditionTable()
            calc.InitCVWeedCoverTable()
            ' All four construction C value tables are filled by the calls above before any of
            ' them is bound here.
            ComboBox_CVSitePrep.DataSource = calc.dtblCVSitePrep
            ComboBox_CVSitePrep.ValueMember = "ValueId"
            ComboBox_CVSitePrep.DisplayMember = "DisplayID"
            ComboBox_CVSitePrep.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVSitePrep.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVSitePrep.SelectedValue = ""
            ComboBox_CVMulchCover.DataSource = calc.dtblCVMulchCover
            ComboBox_CVMulchCover.ValueMember = "ValueId"
            ComboBox_CVMulchCover.DisplayMember = "DisplayID"
            ComboBox_CVMulchCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVMulchCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVMulchCover.SelectedValue = 0
            ComboBox_CVSoilCondition.DataSource = calc.dtblCVSoilCondition
            ComboBox_CVSoilCondition.ValueMember = "ValueId"
            ComboBox_CVSoilCondition.DisplayMember = "DisplayID"
            ComboBox_CVSoilCondition.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVSoilCondition.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVSoilCondition.SelectedValue = ""
            ComboBox_CVWeedCover.DataSource = calc.dtblCVWeedCover
            ComboBox_CVWeedCover.ValueMember = "ValueId"
            ComboBox_CVWeedCover.DisplayMember = "DisplayID"
            ComboBox_CVWeedCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVWeedCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVWeedCover.SelectedValue = ""

            'Load datasources for Forest/Shrub Land C value
            calc.InitCVCanopyCoverTable()
            ' The duff cover table is built with argument 0 before any canopy cover choice exists.
            calc.InitCVDuffCoverTable(0)
            ComboBox_CVCanopyCover.DataSource = calc.dtblCVCanopyCover
            ComboBox_CVCanopyCover.ValueMember = "ValueId"
            ComboBox_CVCanopyCover.DisplayMember = "DisplayID"
            ComboBox_CVCanopyCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVCanopyCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVCanopyCover.SelectedValue = 0
            ComboBox_CVDuffCover.DataSource = calc.dtblCVDuffCover
            ComboBox_CVDuffCover.ValueMember = "ValueId"
            ComboBox_CVDuffCover.DisplayMember = "DisplayID"
            ComboBox_CVDuffCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVDuffCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVDuffCover.SelectedValue = 0

            'Load datasources for Permanent Pasture C value
            calc.InitCVegCanopyTypeTable()
            calc.InitCGroundCoverTypeTable()
            calc.InitCPercentVegCanopyCover()
            calc.InitCPercentGroundCover()
            ComboBox_CVegCanopyType.DataSource = calc.dtblCVegCanopyType
            ComboBox_CVegCanopyType.ValueMember = "ValueId"
            ComboBox_CVegCanopyType.DisplayMember = "DisplayID"
            ComboBox_CVegCanopyType.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CVegCanopyType.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CVegCanopyType.SelectedValue = ""
            ComboBox_CGroundCoverType.DataSource = calc.dtblCGroundCoverType
            ComboBox_CGroundCoverType.ValueMember = "ValueId"
            ComboBox_CGroundCoverType.DisplayMember = "DisplayID"
            ComboBox_CGroundCoverType.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CGroundCoverType.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CGroundCoverType.SelectedValue = ""
            ComboBox_CPercentVegCanopyCover.DataSource = calc.dtblCPercentVegCanopyCover
            ComboBox_CPercentVegCanopyCover.ValueMember = "ValueId"
            ComboBox_CPercentVegCanopyCover.DisplayMember = "DisplayID"
            ComboBox_CPercentVegCanopyCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CPercentVegCanopyCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CPercentVegCanopyCover.SelectedValue = 0
            ComboBox_CPercentGroundCover.DataSource = calc.dtblCPercentGroundCover
            ComboBox_CPercentGroundCover.ValueMember = "ValueId"
            ComboBox_CPercentGroundCover.DisplayMember = "DisplayID"
            ComboBox_CPercentGroundCover.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CPercentGroundCover.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CPercentGroundCover.SelectedValue = 0

            'Load datasources for Construction Mulch C value
            calc.InitCTypeOfMulchTable()
            ' Mulch rate and slope percent tables are built with an empty mulch type and zero,
            ' before the user has chosen anything.
            calc.InitCMulchRateTable("")
            calc.InitCLandSlopePercentTable("", 0)
            ComboBox_CTypeOfMulch.DataSource = calc.dtblCTypeofMulch
            ComboBox_CTypeOfMulch.ValueMember = "ValueId"
            ComboBox_CTypeOfMulch.DisplayMember = "DisplayID"
            ComboBox_CTypeOfMulch.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CTypeOfMulch.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CTypeOfMulch.SelectedValue = ""
            ComboBox_CMulchRate.DataSource = calc.dtblCMulchRate
            ComboBox_CMulchRate.ValueMember = "ValueId"
            ComboBox_CMulchRate.DisplayMember = "DisplayID"
            ComboBox_CMulchRate.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CMulchRate.AutoCompleteSource = AutoCompleteSource.ListItems
            ' SelectedIndex 0 picks whatever row is first in the table. Setting it on a list with
            ' no items throws ArgumentOutOfRangeException, which the outer Catch would report,
            ' ending the load.
            ComboBox_CMulchRate.SelectedIndex = 0
            ComboBox_CLandSlopePercent.DataSource = calc.dtblCLandSlopePercent
            ComboBox_CLandSlopePercent.ValueMember = "ValueId"
            ComboBox_CLandSlopePercent.DisplayMember = "DisplayID"
            ComboBox_CLandSlopePercent.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_CLandSlopePercent.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_CLandSlopePercent.SelectedIndex = 0

            ' The P value table is filled on calc before InitDGVPValue sets up the grid for the P
            ' value.
            calc.InitPValuesTable()
            InitDGVPValue() 'Load datagridview for P value

            'Hide panels to correct initial view
            Panel_KValueCalculated.Visible = False
            ' Each factor has a starting panel left visible, and its alternative input panels are
            ' hidden.
            Panel_KValueCode.Visible = False
            Panel_KValue.Visible = True

            Panel_LSValuePredef.Visible = True
            Panel_LSValuePredef.Visible = False

            Panel_RValuePredef.Visible = True
            Panel_RValueAB.Visible = False

            Panel_CValue.Visible = True
            Panel_CValueAgriculture.Visible = False
            Panel_CValueMech.Visible = False
            Panel_CValueForest.Visible = False
            Panel_CValuePermPasture.Visible = False

            Panel_PValue.Visible = True
            Panel_PValueCalculated.Visible = False
            Panel_PValueAdd.Visible = False

            ' File format choices come from batch and follow the same ValueID and DisplayID
            ' binding as the local tables.
            batch.InitFileFormatsTable()
            ComboBox_FileFormat.DataSource = batch.dtblFileFormats
            ComboBox_FileFormat.ValueMember = "ValueId"
            ComboBox_FileFormat.DisplayMember = "DisplayID"
            ComboBox_FileFormat.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox_FileFormat.AutoCompleteSource = AutoCompleteSource.ListItems
            ComboBox_FileFormat.SelectedValue = ""

            ' Any failure to open the help page is caught inside InitHelpPage, so it does not stop
            ' the license check that follows.
            InitHelpPage()

            ' WasActivated, IsEval and Days start at False, False and 0 and are read after the
            ' activation calls, so those starting values are what the checks below see if nothing
            ' changes them.
            Dim ProdKey, ActCode As String
            Dim WasActivated As Boolean = False
            Dim IsEval As Boolean = False
            Dim class_activation As New ClassActivation()
            Dim Status As String
            Dim Days As Integer = 0

            ' CheckUpgrade runs before the product key and activation code are read from settings;
            ' its returned string is replaced by the result of CheckLicense.
            Status = class_activation.CheckUpgrade()

            'get activation code
            ProdKey = My.Settings.ProductKey.Trim
            ActCode = My.Settings.ActivationCode
            ' The stored key, after trimming, and the stored activation code are shown in the text
            ' boxes and passed to CheckLicense.
            TextBox_ProductKey.Text = ProdKey
            TextBox_ActivationCode.Text = ActCode
            Status = class_activation.CheckLicense(ProdKey, ActCode, WasActivated)

            ' Treated as not activated when CheckLicense returns any non-empty message or
            ' WasActivated is still False. Only then is the evaluation period checked.
            If Status <> "" Or WasActivated = False Then
                'Software is not activated

                ' check evaluation time left
                Status = class_activation.CheckEvalStatus(IsEval, Days)
                ' A non-empty status or IsEval still False counts as expired. Otherwise the form
                ' stays fully usable and shows the days left.
                If Status <> "" Or IsEval = False Then
                    'Eval period has expired
                    Label_LicenseStatus.Text = "Evaluation period has expired"
                    Label_ErrorMain.Text = "Evaluation period has expired"

                    ' Disables the action controls listed in DisableMainControls. Nothing in this
                    ' method enables them again.
                    DisableMainControls()

                Else
                    'Application is in evaluation mode
                    Label_LicenseStatus.Text = "Evaluation copy. Days left: " + Days.ToString
                    Label_ErrorMain.Text = ""

                End If

            Else
                'Software is activated
                Label_LicenseStatus.Text = "Software Is activated"
                Label_ErrorMain.Text = ""

            End If

            ' Reached only when every step above succeeded, since an exception jumps to the Catch
            ' and leaves formLoading unchanged.
            formLoading = False

        Catch ex As Exception
            ' Any failure during load is shown only as a message box; the form still opens with
            ' whatever setup had finished.
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Turns off the run button, the save button, the K and LS calculate buttons, and the file
    ''' format list, and leaves the rest of the form working.
    ''' </summary>
    Public Sub DisableMainControls()

        '//Disable some controls on the form for eval options
        Button_Go.Enabled = False
        Button_SaveTxt.Enabled = False
        Button_KVCalc.Enabled = False
        Button_LSCalc.Enabled = False
        ComboBox_FileFormat.Enabled = False

    End Sub

    ''' <summary>
    ''' Switches on exactly the five controls that DisableMainControls switches off, so the two
    ''' lists must be kept matching.
    ''' </summary>
    Public Sub EnableMainControls()

        Button_Go.Enabled = True
        Button_SaveTxt.Enabled = True
        Button_KVCalc.Enabled = True
        Button_LSCalc.Enabled = True
        ComboBox_FileFormat.Enabled = True

    End Sub


    ''' <summary>
    ''' Hides every C value panel, including Panel_CValue itself and the construction mulch panel. A
    ''' caller must show the wanted panel again afterwards.
    ''' </summary>
    Private Sub HideCPanels()
        Panel_CValue.Visible = False
        Panel_CValueAgriculture.Visible = False
        Panel_CValueMech.Visible = False
        Panel_CValueForest.Visible = False
        Panel_CValuePermPasture.Visible = False
        Panel_CValueConstrMulch.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the soil structure code table with string ValueID and DisplayID columns, keyed on
    ''' ValueID. It assumes dtblSSCodes has no columns yet: a second call throws
    ''' DuplicateNameException on Columns.Add.
    ''' </summary>
    Private Sub InitSSCodeTable()

        '------------------------------------------------------
        'Initializes SSCode table
        '------------------------------------------------------

        Dim row As DataRow
        Dim col As DataColumn
        ' A one-element array, because DataTable.PrimaryKey takes an array of columns.
        Dim SSCodeIDColumn(0) As DataColumn

        'Add a column
        col = dtblSSCodes.Columns.Add("ValueID", GetType(String))
        SSCodeIDColumn(0) = col

        'Add another column
        col = dtblSSCodes.Columns.Add("DisplayID", GetType(String))

        'Set primary key
        dtblSSCodes.PrimaryKey = SSCodeIDColumn

        'Add values

        row = dtblSSCodes.NewRow
        ' The blank first row is the "nothing chosen" entry that Form_Main_Load selects with an
        ' empty string. An empty string is a valid, unique key value.
        row("ValueID") = ""
        row("DisplayID") = ""
        dtblSSCodes.Rows.Add(row)

        ' Rows appear in the list in the order they are added. A second row with an existing
        ' ValueID would fail the primary key and throw ConstraintException.
        row = dtblSSCodes.NewRow
        row("ValueID") = "1"
        row("DisplayID") = "1 - Very Fine Granular"
        dtblSSCodes.Rows.Add(row)

        row = dtblSSCodes.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "2 - Fine Granular"
        dtblSSCodes.Rows.Add(row)

        row = dtblSSCodes.NewRow
        row("ValueID") = "3"
        row("DisplayID") = "3 - Med. Or Coarse Granular"
        dtblSSCodes.Rows.Add(row)

        row = dtblSSCodes.NewRow
        row("ValueID") = "4"
        row("DisplayID") = "4 - Blocky, Platy, Massive"
        dtblSSCodes.Rows.Add(row)

    End Sub

    Private Sub InitHelpPage()

        'Navigate to Help file
        Try
            ' The path is built from the process's current working directory, not from the
            ' program's own folder, so it depends on how the program was started.
            Dim HelpUri As New Uri(Environment.CurrentDirectory + "/Help/SECalcHelp.mht", UriKind.RelativeOrAbsolute)
            ' A bad path or a navigation error lands in the Catch, which shows the message and
            ' leaves the help browser empty.
            WebBrowser_Help.Navigate(HelpUri)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Builds the organic matter choice list. Unlike the other local tables it sets no primary key,
    ''' so duplicate ValueIDs would not be rejected here.
    ''' </summary>
    Private Sub InitPctOMComboBox()

        '------------------------------------------------------
        'Initializes Percent OM table
        '------------------------------------------------------

        Dim row As DataRow
        Dim col As DataColumn

        'Add a column
        col = dtblPctOM.Columns.Add("ValueID", GetType(String))

        'Add another column
        col = dtblPctOM.Columns.Add("DisplayID", GetType(String))

        'Add values

        row = dtblPctOM.NewRow
        ' Blank first row, as in the other lists, with an empty ValueID.
        row("ValueID") = ""
        row("DisplayID") = ""
        dtblPctOM.Rows.Add(row)

        ' The three choices "< 2%", "> 2%" and "Average" have the same labels as the OMLT2, OMGT2
        ' and OMAVG columns of the texture table.
        row = dtblPctOM.NewRow
        row("ValueID") = "1"
        row("DisplayID") = "< 2%"
        dtblPctOM.Rows.Add(row)

        row = dtblPctOM.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "> 2%"
        dtblPctOM.Rows.Add(row)

        row = dtblPctOM.NewRow
        row("ValueID") = "3"
        row("DisplayID") = "Average"
        dtblPctOM.Rows.Add(row)

    End Sub

    ''' <summary>
    ''' Builds the texture table: a string key and name, plus one Double column for each organic
    ''' matter bucket. A lookup reads one of the three numbers for a chosen texture.
    ''' </summary>
    Private Sub InitTextureClassComboBox()

        '------------------------------------------------------
        'Initializes Texture Class table
        '------------------------------------------------------

        Dim row As DataRow
        Dim col As DataColumn
        Dim TCCodeIDColumn(0) As DataColumn

        ' OMGT2 - Percent Organic Matter > 2%
        ' OMLT2 - Percent Organic matter < 2%
        ' OMAVG - Percent Organic matter average

        'Add a column
        col = dtblTextureClasses.Columns.Add("ValueID", GetType(String))
        ' ValueID alone is the key, so each texture has exactly one row holding all three bucket
        ' values.
        TCCodeIDColumn(0) = col

        'Add another column
        col = dtblTextureClasses.Columns.Add("DisplayID", GetType(String))

        'Add another column
        col = dtblTextureClasses.Columns.Add("OMLT2", GetType(Double))

        'Add another column
        col = dtblTextureClasses.Columns.Add("OMGT2", GetType(Double))

        'Add another column
        col = dtblTextureClasses.Columns.Add("OMAVG", GetType(Double))

        'Set primary key
        dtblTextureClasses.PrimaryKey = TCCodeIDColumn

        'Add values

        row = dtblTextureClasses.NewRow
        ' The blank row carries 0 in all three numeric columns, so a lookup with no texture chosen
        ' reads 0.
        row("ValueID") = ""
        row("DisplayID") = ""
        row("OMLT2") = 0
        row("OMGT2") = 0
        row("OMAVG") = 0
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "1"
        row("DisplayID") = "Clay"
        row("OMLT2") = 0.032
        row("OMGT2") = 0.028
        row("OMAVG") = 0.029
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "Clay Loam"
        row("OMLT2") = 0.044
        row("OMGT2") = 0.037
        row("OMAVG") = 0.04
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "3"
        row("DisplayID") = "Coarse Sandy Loam"
        ' Coarse Sandy Loam holds 0 in OMLT2 but non-zero values in the other two columns; Sandy
        ' Clay Loam below does the same. A lookup on OMLT2 for either returns 0.
        row("OMLT2") = 0
        row("OMGT2") = 0.009
        row("OMAVG") = 0.009
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "4"
        row("DisplayID") = "Fine Sand"
        row("OMLT2") = 0.012
        row("OMGT2") = 0.008
        row("OMAVG") = 0.011
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "5"
        row("DisplayID") = "Fine Sandy Loam"
        row("OMLT2") = 0.029
        row("OMGT2") = 0.022
        row("OMAVG") = 0.024
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "6"
        row("DisplayID") = "Heavy Clay"
        row("OMLT2") = 0.025
        row("OMGT2") = 0.02
        row("OMAVG") = 0.022
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "7"
        row("DisplayID") = "Loam"
        row("OMLT2") = 0.045
        row("OMGT2") = 0.038
        row("OMAVG") = 0.04
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "8"
        row("DisplayID") = "Loam Fine Sand"
        row("OMLT2") = 0.02
        row("OMGT2") = 0.012
        row("OMAVG") = 0.015
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "9"
        row("DisplayID") = "Loamy Sand"
        row("OMLT2") = 0.007
        row("OMGT2") = 0.005
        row("OMAVG") = 0.005
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "10"
        row("DisplayID") = "Loamy Very Fine Sand"
        row("OMLT2") = 0.058
        row("OMGT2") = 0.033
        row("OMAVG") = 0.051
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "11"
        row("DisplayID") = "Sand"
        row("OMLT2") = 0.003
        row("OMGT2") = 0.001
        row("OMAVG") = 0.001
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "12"
        row("DisplayID") = "Sandy Clay Loam"
        row("OMLT2") = 0
        row("OMGT2") = 0.026
        row("OMAVG") = 0.026
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "13"
        row("DisplayID") = "Sandy Loam"
        row("OMLT2") = 0.018
        row("OMGT2") = 0.016
        row("OMAVG") = 0.017
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "14"
        row("DisplayID") = "Silt Loam"
        row("OMLT2") = 0.054
        row("OMGT2") = 0.049
        row("OMAVG") = 0.05
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "15"
        row("DisplayID") = "Silty Clay"
        row("OMLT2") = 0.036
        row("OMGT2") = 0.034
        row("OMAVG") = 0.034
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "16"
        row("DisplayID") = "Silty Clay Loam"
        row("OMLT2") = 0.046
        row("OMGT2") = 0.04
        row("OMAVG") = 0.042
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "17"
        row("DisplayID") = "Very Fine Sand"
        row("OMLT2") = 0.061
        row("OMGT2") = 0.049
        row("OMAVG") = 0.057
        dtblTextureClasses.Rows.Add(row)

        row = dtblTextureClasses.NewRow
        row("ValueID") = "18"
        row("DisplayID") = "Very Fine Sandy Loam"
        row("OMLT2") = 0.054
        row("OMGT2") = 0.044
        row("OMAVG") = 0.046
        dtblTextureClasses.Rows.Add(row)

    End Sub

    ''' <summary>
    ''' Builds the permeability code table, keyed on ValueID. Calling it a second time on the same
    ''' table throws because the columns already exist.
    ''' </summary>
    Private Sub InitPPCComboBox()

        '------------------------------------------------------
        'Initializes Permeability Profile Code table
        '------------------------------------------------------

        Dim row As DataRow
        Dim col As DataColumn
        Dim PPCodeIDColumn(0) As DataColumn

        'Add a column
        col = dtblPPCodes.Columns.Add("ValueID", GetType(String))
        PPCodeIDColumn(0) = col

        'Add another column
        col = dtblPPCodes.Columns.Add("DisplayID", GetType(String))

        'Set primary key
        dtblPPCodes.PrimaryKey = PPCodeIDColumn

        'Add values

        row = dtblPPCodes.NewRow
        row("ValueID") = ""
        row("DisplayID") = ""
        dtblPPCodes.Rows.Add(row)

        row = dtblPPCodes.NewRow
        ' Codes are added from 6 down to 1. The list shows rows in the order they were added, so
        ' "6 - Very Slow" appears first after the blank row.
        row("ValueID") = "6"
        row("DisplayID") = "6 - Very Slow"
        dtblPPCodes.Rows.Add(row)

        row = dtblPPCodes.NewRow
        row("ValueID") = "5"
        row("DisplayID") = "5 - Slow"
        dtblPPCodes.Rows.Add(row)

        row = dtblPPCodes.NewRow
        row("ValueID") = "4"
        row("DisplayID") = "4 - Slow to Moderate"
        dtblPPCodes.Rows.Add(row)

        row = dtblPPCodes.NewRow
        row("ValueID") = "3"
        row("DisplayID") = "3 - Moderate"
        dtblPPCodes.Rows.Add(row)

        row = dtblPPCodes.NewRow
        row("ValueID") = "2"
        row("DisplayID") = "2 - Moderate to Rapid"
        dtblPPCodes.Rows.Add(row)

        row = dtblPPCodes.NewRow
        row("ValueID") = "1"
        row("DisplayID") = "1 - Rapid"
        dtblPPCodes.Rows.Add(row)

    End Sub

    ''' <summary>
    ''' Runs the full calculation. Each step returns an error string, where an empty string means
    ''' success, and any non-empty string is thrown so that one Catch reports it.
    ''' </summary>
    Private Sub Button_Go_Click(sender As Object, e As EventArgs) Handles Button_Go.Click

        Dim ErrStr, strOutput, divider, calcoutput As String

        strOutput = ""
        divider = "-----"
        calcoutput = ""

        Try
            'Check input user selected values
            ErrStr = CheckInput()
            ' Validation runs before GetData, so bad selections stop the run before any values are
            ' read.
            If ErrStr <> "" Then Throw New Exception(ErrStr)

            'Read input values into class parameters
            ErrStr = GetData()
            ' The factor values and the type and comment strings used below are form fields that
            ' are read only after GetData returns with no error.
            If ErrStr <> "" Then Throw New Exception(ErrStr)

            ' The report has one block per factor: a heading line built from the type and comment
            ' strings, the value, and a "-----" line.
            strOutput = "R Value - " + RVType + RVComment + vbCrLf + "R Value = " + RCalc.ToString + vbCrLf + divider + vbCrLf
            strOutput = strOutput + "K Value - " + KVType + KVComment + vbCrLf + "K Value = " + KCalc.ToString + vbCrLf + divider + vbCrLf
            strOutput = strOutput + "LS Value - " + LSVType + LSVComment + vbCrLf + "LS Value = " + LSCalc.ToString + vbCrLf + divider + vbCrLf
            strOutput = strOutput + "C Value - " + CVType + CVComment + vbCrLf + "C Value = " + CCalc.ToString + vbCrLf + divider + vbCrLf
            strOutput = strOutput + "P Value - " + PVType + PVComment + vbCrLf + "P Value = " + PCalc.ToString + vbCrLf + divider + vbCrLf

            ' A is the product of the five factors, rounded to 3 decimals. For example, R 1000, K
            ' 0.03, LS 1.2, C 0.5 and P 1 give 30, then 36, then 18, then 18, so A = 18. A zero
            ' factor makes A zero.
            ACalc = Math.Round(RCalc * KCalc * LSCalc * CCalc * PCalc, 3)
            ' The formula line shows the unrounded factor values, so it can show more digits than
            ' the rounded A printed later.
            calcoutput = "A = " + RCalc.ToString + " * " + KCalc.ToString + " * " + LSCalc.ToString + " * " + CCalc.ToString + " * " + PCalc.ToString

            ' The class is worked out from the rounded A and read back afterwards from
            ' calc.SoilErrosionClass, so this call must come before the output line that uses it.
            ErrStr = calc.GetSoilErosionClass(ACalc)
            If ErrStr <> "" Then Throw New Exception(ErrStr)

            ' The output box is written only when every step succeeded. On any error its earlier
            ' text stays as it was.
            RichTextBox_Output.Text = strOutput + calcoutput + vbCrLf + vbCrLf + "A = " + ACalc.ToString + " tonnes/hectare/year" + vbCrLf + vbCrLf + "Soil Erosion Class: " + calc.SoilErrosionClass

        Catch ex As Exception
            ' Input, GetData and classification errors all end here as one message box, and the
            ' method returns without changing the output.
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

End Class
