Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.TabControl_Main = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label_ErrorMain = New System.Windows.Forms.Label()
        Me.Button_SaveTxt = New System.Windows.Forms.Button()
        Me.GroupBox_PValue = New System.Windows.Forms.GroupBox()
        Me.Panel_PValueCalculated = New System.Windows.Forms.Panel()
        Me.Button_PValueDelete = New System.Windows.Forms.Button()
        Me.DataGridView_PValue = New System.Windows.Forms.DataGridView()
        Me.TextBox_PValueCalc = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel_PValue = New System.Windows.Forms.Panel()
        Me.TextBox_PValue1 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel_PValueAdd = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Button_PValueAdd = New System.Windows.Forms.Button()
        Me.TextBox_PValueComment = New System.Windows.Forms.TextBox()
        Me.TextBox_PValueAdd = New System.Windows.Forms.TextBox()
        Me.ComboBox_PValueType = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.RadioButton_PValueCalculated = New System.Windows.Forms.RadioButton()
        Me.RadioButton_PValue = New System.Windows.Forms.RadioButton()
        Me.GroupBox_CValue = New System.Windows.Forms.GroupBox()
        Me.RadioButton_CValueConstrMulch = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CValueMech = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CValueUndForestLand = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CValuePermPasture = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CValueAgriculture = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CValue = New System.Windows.Forms.RadioButton()
        Me.Panel_CValue = New System.Windows.Forms.Panel()
        Me.TextBox_CValue1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel_CValueForest = New System.Windows.Forms.Panel()
        Me.ComboBox_CVDuffCover = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ComboBox_CVCanopyCover = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox_CValueForest = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel_CValueAgriculture = New System.Windows.Forms.Panel()
        Me.ComboBox_TillType = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox_FieldCrop = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox_CValueAgriculture = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel_CValuePermPasture = New System.Windows.Forms.Panel()
        Me.ComboBox_CPercentGroundCover = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ComboBox_CGroundCoverType = New System.Windows.Forms.ComboBox()
        Me.ComboBox_CPercentVegCanopyCover = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ComboBox_CVegCanopyType = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Button_CValuePermPastureCalc = New System.Windows.Forms.Button()
        Me.TextBox_CValuePermPasture = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel_CValueConstrMulch = New System.Windows.Forms.Panel()
        Me.TextBox_LengthLimitConstrMulch = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ComboBox_CLandSlopePercent = New System.Windows.Forms.ComboBox()
        Me.ComboBox_CMulchRate = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ComboBox_CTypeOfMulch = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBox_CValueConstrMulch = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Panel_CValueMech = New System.Windows.Forms.Panel()
        Me.ComboBox_CVWeedCover = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ComboBox_CVSoilCondition = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox_CVMulchCover = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboBox_CVSitePrep = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button_CValueMech = New System.Windows.Forms.Button()
        Me.TextBox_CValueMech = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox_RValue = New System.Windows.Forms.GroupBox()
        Me.RadioButton_RValueAB = New System.Windows.Forms.RadioButton()
        Me.RadioButton_RValue = New System.Windows.Forms.RadioButton()
        Me.Panel_RValuePredef = New System.Windows.Forms.Panel()
        Me.TextBox_RValue1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel_RValueAB = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox_TWP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_RGE = New System.Windows.Forms.TextBox()
        Me.CheckBox_RWntrAdj = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button_RCalcAB = New System.Windows.Forms.Button()
        Me.ComboBox_Meridian = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_RValueAB = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox_LSValue = New System.Windows.Forms.GroupBox()
        Me.RadioButton_LSValueIrregSlope = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LSValueCalculated = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LSValue = New System.Windows.Forms.RadioButton()
        Me.Panel_LSValueCalculated = New System.Windows.Forms.Panel()
        Me.Button_LSCalc = New System.Windows.Forms.Button()
        Me.ComboBox_RillRatio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_LSValue2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeLength = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeSteepness = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel_LSValuePredef = New System.Windows.Forms.Panel()
        Me.TextBox_LSValue1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel_LSValueIrregSlope = New System.Windows.Forms.Panel()
        Me.NumericUpDown_SlopeSteepness5 = New System.Windows.Forms.NumericUpDown()
        Me.Label_Steepness5 = New System.Windows.Forms.Label()
        Me.Label_Segment5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeSteepness4 = New System.Windows.Forms.NumericUpDown()
        Me.Label_Steepness4 = New System.Windows.Forms.Label()
        Me.Label_Segment4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeSteepness3 = New System.Windows.Forms.NumericUpDown()
        Me.Label_Steepness3 = New System.Windows.Forms.Label()
        Me.Label_Segment3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeSteepness2 = New System.Windows.Forms.NumericUpDown()
        Me.Label_Steepness2 = New System.Windows.Forms.Label()
        Me.Label_Segment2 = New System.Windows.Forms.Label()
        Me.Label_Segment1 = New System.Windows.Forms.Label()
        Me.ComboBox_IrregSlopeNumOfSegments = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Button_LSIrregSlope = New System.Windows.Forms.Button()
        Me.ComboBox_IrregSlopeRillInterrill = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextBox_LSValueIrregSlope = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeLength1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_SLength1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SlopeSteepness1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_Steepness1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Go = New System.Windows.Forms.Button()
        Me.RichTextBox_Output = New System.Windows.Forms.RichTextBox()
        Me.GroupBox_KValue = New System.Windows.Forms.GroupBox()
        Me.RadioButton_KValueCalculated = New System.Windows.Forms.RadioButton()
        Me.RadioButton_KValueCode = New System.Windows.Forms.RadioButton()
        Me.RadioButton_KValue = New System.Windows.Forms.RadioButton()
        Me.Panel_KValueCalculated = New System.Windows.Forms.Panel()
        Me.Label_OMLimit = New System.Windows.Forms.Label()
        Me.Button_KVCalc = New System.Windows.Forms.Button()
        Me.TextBox_KValue3 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox_PPCode = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_SSCode = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_PctOM = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_PctSand = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_PctSilt = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel_KValueCode = New System.Windows.Forms.Panel()
        Me.TextBox_KValue2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox_PctOM = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox_TextureClass = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel_KValue = New System.Windows.Forms.Panel()
        Me.TextBox_KValue1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.ComboBox_FileFormat = New System.Windows.Forms.ComboBox()
        Me.Button_SaveBatchToCSV = New System.Windows.Forms.Button()
        Me.Button_CalcBatch = New System.Windows.Forms.Button()
        Me.Button_UploadFile = New System.Windows.Forms.Button()
        Me.DataGridView_Batch = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.WebBrowser_Help = New System.Windows.Forms.WebBrowser()
        Me.Button_About = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button_CancelPK = New System.Windows.Forms.Button()
        Me.Button_UpdatePK = New System.Windows.Forms.Button()
        Me.Label_LicenseStatus = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Button_EditPK = New System.Windows.Forms.Button()
        Me.TextBox_ActivationCode = New System.Windows.Forms.TextBox()
        Me.TextBox_ProductKey = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TabControl_Main.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox_PValue.SuspendLayout()
        Me.Panel_PValueCalculated.SuspendLayout()
        CType(Me.DataGridView_PValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PValue.SuspendLayout()
        Me.Panel_PValueAdd.SuspendLayout()
        Me.GroupBox_CValue.SuspendLayout()
        Me.Panel_CValue.SuspendLayout()
        Me.Panel_CValueForest.SuspendLayout()
        Me.Panel_CValueAgriculture.SuspendLayout()
        Me.Panel_CValuePermPasture.SuspendLayout()
        Me.Panel_CValueConstrMulch.SuspendLayout()
        Me.Panel_CValueMech.SuspendLayout()
        Me.GroupBox_RValue.SuspendLayout()
        Me.Panel_RValuePredef.SuspendLayout()
        Me.Panel_RValueAB.SuspendLayout()
        Me.GroupBox_LSValue.SuspendLayout()
        Me.Panel_LSValueCalculated.SuspendLayout()
        CType(Me.NumericUpDown_SlopeLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SlopeSteepness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_LSValuePredef.SuspendLayout()
        Me.Panel_LSValueIrregSlope.SuspendLayout()
        CType(Me.NumericUpDown_SlopeSteepness5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SlopeSteepness4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SlopeSteepness3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SlopeSteepness2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SlopeLength1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SlopeSteepness1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_KValue.SuspendLayout()
        Me.Panel_KValueCalculated.SuspendLayout()
        CType(Me.NumericUpDown_PctOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PctSand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PctSilt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_KValueCode.SuspendLayout()
        Me.Panel_KValue.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView_Batch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl_Main
        '
        Me.TabControl_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Main.Controls.Add(Me.TabPage1)
        Me.TabControl_Main.Controls.Add(Me.TabPage2)
        Me.TabControl_Main.Controls.Add(Me.TabPage3)
        Me.TabControl_Main.Controls.Add(Me.TabPage4)
        Me.TabControl_Main.Location = New System.Drawing.Point(1, 2)
        Me.TabControl_Main.Name = "TabControl_Main"
        Me.TabControl_Main.SelectedIndex = 0
        Me.TabControl_Main.Size = New System.Drawing.Size(1261, 665)
        Me.TabControl_Main.TabIndex = 63
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label_ErrorMain)
        Me.TabPage1.Controls.Add(Me.Button_SaveTxt)
        Me.TabPage1.Controls.Add(Me.GroupBox_PValue)
        Me.TabPage1.Controls.Add(Me.GroupBox_CValue)
        Me.TabPage1.Controls.Add(Me.GroupBox_RValue)
        Me.TabPage1.Controls.Add(Me.GroupBox_LSValue)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button_Go)
        Me.TabPage1.Controls.Add(Me.RichTextBox_Output)
        Me.TabPage1.Controls.Add(Me.GroupBox_KValue)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1253, 639)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Single Site Calculation"
        '
        'Label_ErrorMain
        '
        Me.Label_ErrorMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_ErrorMain.AutoSize = True
        Me.Label_ErrorMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ErrorMain.ForeColor = System.Drawing.Color.Maroon
        Me.Label_ErrorMain.Location = New System.Drawing.Point(17, 611)
        Me.Label_ErrorMain.Name = "Label_ErrorMain"
        Me.Label_ErrorMain.Size = New System.Drawing.Size(0, 13)
        Me.Label_ErrorMain.TabIndex = 126
        '
        'Button_SaveTxt
        '
        Me.Button_SaveTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_SaveTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_SaveTxt.ForeColor = System.Drawing.Color.Navy
        Me.Button_SaveTxt.Location = New System.Drawing.Point(987, 604)
        Me.Button_SaveTxt.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_SaveTxt.Name = "Button_SaveTxt"
        Me.Button_SaveTxt.Size = New System.Drawing.Size(124, 27)
        Me.Button_SaveTxt.TabIndex = 56
        Me.Button_SaveTxt.Text = "Save"
        Me.Button_SaveTxt.UseVisualStyleBackColor = True
        '
        'GroupBox_PValue
        '
        Me.GroupBox_PValue.Controls.Add(Me.Panel_PValueCalculated)
        Me.GroupBox_PValue.Controls.Add(Me.Panel_PValue)
        Me.GroupBox_PValue.Controls.Add(Me.Panel_PValueAdd)
        Me.GroupBox_PValue.Controls.Add(Me.RadioButton_PValueCalculated)
        Me.GroupBox_PValue.Controls.Add(Me.RadioButton_PValue)
        Me.GroupBox_PValue.Location = New System.Drawing.Point(634, 209)
        Me.GroupBox_PValue.Name = "GroupBox_PValue"
        Me.GroupBox_PValue.Size = New System.Drawing.Size(614, 214)
        Me.GroupBox_PValue.TabIndex = 123
        Me.GroupBox_PValue.TabStop = False
        Me.GroupBox_PValue.Text = "Support Practice Factor (P)"
        '
        'Panel_PValueCalculated
        '
        Me.Panel_PValueCalculated.BackColor = System.Drawing.Color.Azure
        Me.Panel_PValueCalculated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_PValueCalculated.Controls.Add(Me.Button_PValueDelete)
        Me.Panel_PValueCalculated.Controls.Add(Me.DataGridView_PValue)
        Me.Panel_PValueCalculated.Controls.Add(Me.TextBox_PValueCalc)
        Me.Panel_PValueCalculated.Controls.Add(Me.Label30)
        Me.Panel_PValueCalculated.Location = New System.Drawing.Point(210, 18)
        Me.Panel_PValueCalculated.Name = "Panel_PValueCalculated"
        Me.Panel_PValueCalculated.Size = New System.Drawing.Size(397, 183)
        Me.Panel_PValueCalculated.TabIndex = 118
        '
        'Button_PValueDelete
        '
        Me.Button_PValueDelete.Image = My.Resources.Resources.icon_delete
        Me.Button_PValueDelete.Location = New System.Drawing.Point(341, 141)
        Me.Button_PValueDelete.Name = "Button_PValueDelete"
        Me.Button_PValueDelete.Size = New System.Drawing.Size(41, 23)
        Me.Button_PValueDelete.TabIndex = 53
        Me.Button_PValueDelete.UseVisualStyleBackColor = True
        '
        'DataGridView_PValue
        '
        Me.DataGridView_PValue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_PValue.Location = New System.Drawing.Point(22, 9)
        Me.DataGridView_PValue.Name = "DataGridView_PValue"
        Me.DataGridView_PValue.Size = New System.Drawing.Size(360, 124)
        Me.DataGridView_PValue.TabIndex = 116
        '
        'TextBox_PValueCalc
        '
        Me.TextBox_PValueCalc.BackColor = System.Drawing.Color.White
        Me.TextBox_PValueCalc.Location = New System.Drawing.Point(71, 143)
        Me.TextBox_PValueCalc.Name = "TextBox_PValueCalc"
        Me.TextBox_PValueCalc.ReadOnly = True
        Me.TextBox_PValueCalc.Size = New System.Drawing.Size(252, 20)
        Me.TextBox_PValueCalc.TabIndex = 52
        Me.TextBox_PValueCalc.Text = "1.0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(19, 146)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 13)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "P Value:"
        '
        'Panel_PValue
        '
        Me.Panel_PValue.BackColor = System.Drawing.Color.Azure
        Me.Panel_PValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_PValue.Controls.Add(Me.TextBox_PValue1)
        Me.Panel_PValue.Controls.Add(Me.Label27)
        Me.Panel_PValue.Location = New System.Drawing.Point(210, 18)
        Me.Panel_PValue.Name = "Panel_PValue"
        Me.Panel_PValue.Size = New System.Drawing.Size(397, 183)
        Me.Panel_PValue.TabIndex = 117
        '
        'TextBox_PValue1
        '
        Me.TextBox_PValue1.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_PValue1.Location = New System.Drawing.Point(98, 25)
        Me.TextBox_PValue1.Name = "TextBox_PValue1"
        Me.TextBox_PValue1.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_PValue1.TabIndex = 115
        Me.TextBox_PValue1.Text = "1.0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(22, 28)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 13)
        Me.Label27.TabIndex = 114
        Me.Label27.Text = "P Value:"
        '
        'Panel_PValueAdd
        '
        Me.Panel_PValueAdd.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_PValueAdd.Controls.Add(Me.Label29)
        Me.Panel_PValueAdd.Controls.Add(Me.Label28)
        Me.Panel_PValueAdd.Controls.Add(Me.Button_PValueAdd)
        Me.Panel_PValueAdd.Controls.Add(Me.TextBox_PValueComment)
        Me.Panel_PValueAdd.Controls.Add(Me.TextBox_PValueAdd)
        Me.Panel_PValueAdd.Controls.Add(Me.ComboBox_PValueType)
        Me.Panel_PValueAdd.Controls.Add(Me.Label35)
        Me.Panel_PValueAdd.Location = New System.Drawing.Point(6, 68)
        Me.Panel_PValueAdd.Name = "Panel_PValueAdd"
        Me.Panel_PValueAdd.Size = New System.Drawing.Size(187, 130)
        Me.Panel_PValueAdd.TabIndex = 122
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 52)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(51, 13)
        Me.Label29.TabIndex = 121
        Me.Label29.Text = "Comment"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 8)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 13)
        Me.Label28.TabIndex = 120
        Me.Label28.Text = "Practice Type"
        '
        'Button_PValueAdd
        '
        Me.Button_PValueAdd.Image = My.Resources.Resources.arrow_green_right
        Me.Button_PValueAdd.Location = New System.Drawing.Point(133, 99)
        Me.Button_PValueAdd.Name = "Button_PValueAdd"
        Me.Button_PValueAdd.Size = New System.Drawing.Size(41, 23)
        Me.Button_PValueAdd.TabIndex = 51
        Me.Button_PValueAdd.UseVisualStyleBackColor = True
        '
        'TextBox_PValueComment
        '
        Me.TextBox_PValueComment.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_PValueComment.Location = New System.Drawing.Point(5, 70)
        Me.TextBox_PValueComment.Name = "TextBox_PValueComment"
        Me.TextBox_PValueComment.Size = New System.Drawing.Size(169, 20)
        Me.TextBox_PValueComment.TabIndex = 49
        '
        'TextBox_PValueAdd
        '
        Me.TextBox_PValueAdd.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_PValueAdd.Location = New System.Drawing.Point(61, 100)
        Me.TextBox_PValueAdd.Name = "TextBox_PValueAdd"
        Me.TextBox_PValueAdd.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_PValueAdd.TabIndex = 50
        '
        'ComboBox_PValueType
        '
        Me.ComboBox_PValueType.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_PValueType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PValueType.FormattingEnabled = True
        Me.ComboBox_PValueType.Items.AddRange(New Object() {"", "Cross slope cultivation", "Contour farming", "Stripcropping", "Terracing", "Erosion control blankets", "Fiber rolls", "Sediment basins", "Surface roughening ", "Silt fence", "Other"})
        Me.ComboBox_PValueType.Location = New System.Drawing.Point(5, 25)
        Me.ComboBox_PValueType.Name = "ComboBox_PValueType"
        Me.ComboBox_PValueType.Size = New System.Drawing.Size(169, 21)
        Me.ComboBox_PValueType.TabIndex = 48
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(5, 104)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 13)
        Me.Label35.TabIndex = 114
        Me.Label35.Text = "P Value:"
        '
        'RadioButton_PValueCalculated
        '
        Me.RadioButton_PValueCalculated.AutoSize = True
        Me.RadioButton_PValueCalculated.Location = New System.Drawing.Point(14, 45)
        Me.RadioButton_PValueCalculated.Name = "RadioButton_PValueCalculated"
        Me.RadioButton_PValueCalculated.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton_PValueCalculated.TabIndex = 3
        Me.RadioButton_PValueCalculated.Text = "Calculated Value"
        Me.RadioButton_PValueCalculated.UseVisualStyleBackColor = True
        '
        'RadioButton_PValue
        '
        Me.RadioButton_PValue.AutoSize = True
        Me.RadioButton_PValue.Checked = True
        Me.RadioButton_PValue.Location = New System.Drawing.Point(14, 24)
        Me.RadioButton_PValue.Name = "RadioButton_PValue"
        Me.RadioButton_PValue.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton_PValue.TabIndex = 1
        Me.RadioButton_PValue.TabStop = True
        Me.RadioButton_PValue.Text = "Predefined Value"
        Me.RadioButton_PValue.UseVisualStyleBackColor = True
        '
        'GroupBox_CValue
        '
        Me.GroupBox_CValue.Controls.Add(Me.RadioButton_CValueConstrMulch)
        Me.GroupBox_CValue.Controls.Add(Me.RadioButton_CValueMech)
        Me.GroupBox_CValue.Controls.Add(Me.RadioButton_CValueUndForestLand)
        Me.GroupBox_CValue.Controls.Add(Me.RadioButton_CValuePermPasture)
        Me.GroupBox_CValue.Controls.Add(Me.RadioButton_CValueAgriculture)
        Me.GroupBox_CValue.Controls.Add(Me.RadioButton_CValue)
        Me.GroupBox_CValue.Controls.Add(Me.Panel_CValue)
        Me.GroupBox_CValue.Controls.Add(Me.Panel_CValueForest)
        Me.GroupBox_CValue.Controls.Add(Me.Panel_CValueAgriculture)
        Me.GroupBox_CValue.Controls.Add(Me.Panel_CValuePermPasture)
        Me.GroupBox_CValue.Controls.Add(Me.Panel_CValueConstrMulch)
        Me.GroupBox_CValue.Controls.Add(Me.Panel_CValueMech)
        Me.GroupBox_CValue.Location = New System.Drawing.Point(634, 26)
        Me.GroupBox_CValue.Name = "GroupBox_CValue"
        Me.GroupBox_CValue.Size = New System.Drawing.Size(614, 174)
        Me.GroupBox_CValue.TabIndex = 120
        Me.GroupBox_CValue.TabStop = False
        Me.GroupBox_CValue.Text = "Crop, Vegetation && Management Factor (C)"
        '
        'RadioButton_CValueConstrMulch
        '
        Me.RadioButton_CValueConstrMulch.AutoSize = True
        Me.RadioButton_CValueConstrMulch.Location = New System.Drawing.Point(14, 136)
        Me.RadioButton_CValueConstrMulch.Name = "RadioButton_CValueConstrMulch"
        Me.RadioButton_CValueConstrMulch.Size = New System.Drawing.Size(171, 17)
        Me.RadioButton_CValueConstrMulch.TabIndex = 122
        Me.RadioButton_CValueConstrMulch.Text = "Mulching - Construction Slopes"
        Me.RadioButton_CValueConstrMulch.UseVisualStyleBackColor = True
        '
        'RadioButton_CValueMech
        '
        Me.RadioButton_CValueMech.AutoSize = True
        Me.RadioButton_CValueMech.Location = New System.Drawing.Point(14, 114)
        Me.RadioButton_CValueMech.Name = "RadioButton_CValueMech"
        Me.RadioButton_CValueMech.Size = New System.Drawing.Size(185, 17)
        Me.RadioButton_CValueMech.TabIndex = 121
        Me.RadioButton_CValueMech.Text = "Mechanically Prepared Woodland"
        Me.RadioButton_CValueMech.UseVisualStyleBackColor = True
        '
        'RadioButton_CValueUndForestLand
        '
        Me.RadioButton_CValueUndForestLand.AutoSize = True
        Me.RadioButton_CValueUndForestLand.Location = New System.Drawing.Point(14, 91)
        Me.RadioButton_CValueUndForestLand.Name = "RadioButton_CValueUndForestLand"
        Me.RadioButton_CValueUndForestLand.Size = New System.Drawing.Size(141, 17)
        Me.RadioButton_CValueUndForestLand.TabIndex = 120
        Me.RadioButton_CValueUndForestLand.Text = "Undisturbed Forest Land"
        Me.RadioButton_CValueUndForestLand.UseVisualStyleBackColor = True
        '
        'RadioButton_CValuePermPasture
        '
        Me.RadioButton_CValuePermPasture.AutoSize = True
        Me.RadioButton_CValuePermPasture.Location = New System.Drawing.Point(14, 68)
        Me.RadioButton_CValuePermPasture.Name = "RadioButton_CValuePermPasture"
        Me.RadioButton_CValuePermPasture.Size = New System.Drawing.Size(179, 17)
        Me.RadioButton_CValuePermPasture.TabIndex = 119
        Me.RadioButton_CValuePermPasture.Text = "Perm. Pasture, Range, Idle Land"
        Me.RadioButton_CValuePermPasture.UseVisualStyleBackColor = True
        '
        'RadioButton_CValueAgriculture
        '
        Me.RadioButton_CValueAgriculture.AutoSize = True
        Me.RadioButton_CValueAgriculture.Location = New System.Drawing.Point(14, 45)
        Me.RadioButton_CValueAgriculture.Name = "RadioButton_CValueAgriculture"
        Me.RadioButton_CValueAgriculture.Size = New System.Drawing.Size(182, 17)
        Me.RadioButton_CValueAgriculture.TabIndex = 3
        Me.RadioButton_CValueAgriculture.Text = "Generalized - Agriculture (Alberta)"
        Me.RadioButton_CValueAgriculture.UseVisualStyleBackColor = True
        '
        'RadioButton_CValue
        '
        Me.RadioButton_CValue.AutoSize = True
        Me.RadioButton_CValue.Checked = True
        Me.RadioButton_CValue.Location = New System.Drawing.Point(14, 21)
        Me.RadioButton_CValue.Name = "RadioButton_CValue"
        Me.RadioButton_CValue.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton_CValue.TabIndex = 1
        Me.RadioButton_CValue.TabStop = True
        Me.RadioButton_CValue.Text = "Predefined Value"
        Me.RadioButton_CValue.UseVisualStyleBackColor = True
        '
        'Panel_CValue
        '
        Me.Panel_CValue.BackColor = System.Drawing.Color.Azure
        Me.Panel_CValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CValue.Controls.Add(Me.TextBox_CValue1)
        Me.Panel_CValue.Controls.Add(Me.Label24)
        Me.Panel_CValue.Location = New System.Drawing.Point(210, 18)
        Me.Panel_CValue.Name = "Panel_CValue"
        Me.Panel_CValue.Size = New System.Drawing.Size(397, 152)
        Me.Panel_CValue.TabIndex = 117
        '
        'TextBox_CValue1
        '
        Me.TextBox_CValue1.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_CValue1.Location = New System.Drawing.Point(98, 25)
        Me.TextBox_CValue1.Name = "TextBox_CValue1"
        Me.TextBox_CValue1.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_CValue1.TabIndex = 25
        Me.TextBox_CValue1.Text = "1.0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(22, 28)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 114
        Me.Label24.Text = "C Value:"
        '
        'Panel_CValueForest
        '
        Me.Panel_CValueForest.BackColor = System.Drawing.Color.Azure
        Me.Panel_CValueForest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CValueForest.Controls.Add(Me.ComboBox_CVDuffCover)
        Me.Panel_CValueForest.Controls.Add(Me.Label39)
        Me.Panel_CValueForest.Controls.Add(Me.ComboBox_CVCanopyCover)
        Me.Panel_CValueForest.Controls.Add(Me.Label40)
        Me.Panel_CValueForest.Controls.Add(Me.TextBox_CValueForest)
        Me.Panel_CValueForest.Controls.Add(Me.Label41)
        Me.Panel_CValueForest.Location = New System.Drawing.Point(210, 18)
        Me.Panel_CValueForest.Name = "Panel_CValueForest"
        Me.Panel_CValueForest.Size = New System.Drawing.Size(397, 152)
        Me.Panel_CValueForest.TabIndex = 122
        '
        'ComboBox_CVDuffCover
        '
        Me.ComboBox_CVDuffCover.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVDuffCover.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CVDuffCover.FormattingEnabled = True
        Me.ComboBox_CVDuffCover.Location = New System.Drawing.Point(304, 52)
        Me.ComboBox_CVDuffCover.Name = "ComboBox_CVDuffCover"
        Me.ComboBox_CVDuffCover.Size = New System.Drawing.Size(74, 21)
        Me.ComboBox_CVDuffCover.TabIndex = 46
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(4, 55)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(279, 13)
        Me.Label39.TabIndex = 120
        Me.Label39.Text = "Percent of Area Covered by Duff At Least 2 Inches Deep:"
        '
        'ComboBox_CVCanopyCover
        '
        Me.ComboBox_CVCanopyCover.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVCanopyCover.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CVCanopyCover.FormattingEnabled = True
        Me.ComboBox_CVCanopyCover.Location = New System.Drawing.Point(304, 20)
        Me.ComboBox_CVCanopyCover.Name = "ComboBox_CVCanopyCover"
        Me.ComboBox_CVCanopyCover.Size = New System.Drawing.Size(74, 21)
        Me.ComboBox_CVCanopyCover.TabIndex = 45
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(4, 23)
        Me.Label40.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(295, 13)
        Me.Label40.TabIndex = 113
        Me.Label40.Text = "Percent of Area Covered by Canopy of Trees && Undergrowth:"
        '
        'TextBox_CValueForest
        '
        Me.TextBox_CValueForest.BackColor = System.Drawing.Color.White
        Me.TextBox_CValueForest.Location = New System.Drawing.Point(71, 83)
        Me.TextBox_CValueForest.Name = "TextBox_CValueForest"
        Me.TextBox_CValueForest.ReadOnly = True
        Me.TextBox_CValueForest.Size = New System.Drawing.Size(307, 20)
        Me.TextBox_CValueForest.TabIndex = 47
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(4, 86)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(47, 13)
        Me.Label41.TabIndex = 114
        Me.Label41.Text = "C Value:"
        '
        'Panel_CValueAgriculture
        '
        Me.Panel_CValueAgriculture.BackColor = System.Drawing.Color.Azure
        Me.Panel_CValueAgriculture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CValueAgriculture.Controls.Add(Me.ComboBox_TillType)
        Me.Panel_CValueAgriculture.Controls.Add(Me.Label26)
        Me.Panel_CValueAgriculture.Controls.Add(Me.ComboBox_FieldCrop)
        Me.Panel_CValueAgriculture.Controls.Add(Me.Label31)
        Me.Panel_CValueAgriculture.Controls.Add(Me.TextBox_CValueAgriculture)
        Me.Panel_CValueAgriculture.Controls.Add(Me.Label32)
        Me.Panel_CValueAgriculture.Location = New System.Drawing.Point(210, 18)
        Me.Panel_CValueAgriculture.Name = "Panel_CValueAgriculture"
        Me.Panel_CValueAgriculture.Size = New System.Drawing.Size(397, 152)
        Me.Panel_CValueAgriculture.TabIndex = 118
        '
        'ComboBox_TillType
        '
        Me.ComboBox_TillType.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_TillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TillType.FormattingEnabled = True
        Me.ComboBox_TillType.Items.AddRange(New Object() {"", "W4", "W5", "W6"})
        Me.ComboBox_TillType.Location = New System.Drawing.Point(116, 52)
        Me.ComboBox_TillType.Name = "ComboBox_TillType"
        Me.ComboBox_TillType.Size = New System.Drawing.Size(260, 21)
        Me.ComboBox_TillType.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 55)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 120
        Me.Label26.Text = "Till Type:"
        '
        'ComboBox_FieldCrop
        '
        Me.ComboBox_FieldCrop.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_FieldCrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_FieldCrop.FormattingEnabled = True
        Me.ComboBox_FieldCrop.Items.AddRange(New Object() {"", "W4", "W5", "W6"})
        Me.ComboBox_FieldCrop.Location = New System.Drawing.Point(116, 20)
        Me.ComboBox_FieldCrop.Name = "ComboBox_FieldCrop"
        Me.ComboBox_FieldCrop.Size = New System.Drawing.Size(260, 21)
        Me.ComboBox_FieldCrop.TabIndex = 25
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(19, 23)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(57, 13)
        Me.Label31.TabIndex = 113
        Me.Label31.Text = "Field Crop:"
        '
        'TextBox_CValueAgriculture
        '
        Me.TextBox_CValueAgriculture.BackColor = System.Drawing.Color.White
        Me.TextBox_CValueAgriculture.Location = New System.Drawing.Point(116, 83)
        Me.TextBox_CValueAgriculture.Name = "TextBox_CValueAgriculture"
        Me.TextBox_CValueAgriculture.ReadOnly = True
        Me.TextBox_CValueAgriculture.Size = New System.Drawing.Size(260, 20)
        Me.TextBox_CValueAgriculture.TabIndex = 27
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(23, 86)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(47, 13)
        Me.Label32.TabIndex = 114
        Me.Label32.Text = "C Value:"
        '
        'Panel_CValuePermPasture
        '
        Me.Panel_CValuePermPasture.BackColor = System.Drawing.Color.Azure
        Me.Panel_CValuePermPasture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CValuePermPasture.Controls.Add(Me.ComboBox_CPercentGroundCover)
        Me.Panel_CValuePermPasture.Controls.Add(Me.Label42)
        Me.Panel_CValuePermPasture.Controls.Add(Me.Label47)
        Me.Panel_CValuePermPasture.Controls.Add(Me.ComboBox_CGroundCoverType)
        Me.Panel_CValuePermPasture.Controls.Add(Me.ComboBox_CPercentVegCanopyCover)
        Me.Panel_CValuePermPasture.Controls.Add(Me.Label43)
        Me.Panel_CValuePermPasture.Controls.Add(Me.ComboBox_CVegCanopyType)
        Me.Panel_CValuePermPasture.Controls.Add(Me.Label45)
        Me.Panel_CValuePermPasture.Controls.Add(Me.Button_CValuePermPastureCalc)
        Me.Panel_CValuePermPasture.Controls.Add(Me.TextBox_CValuePermPasture)
        Me.Panel_CValuePermPasture.Controls.Add(Me.Label46)
        Me.Panel_CValuePermPasture.Location = New System.Drawing.Point(210, 18)
        Me.Panel_CValuePermPasture.Name = "Panel_CValuePermPasture"
        Me.Panel_CValuePermPasture.Size = New System.Drawing.Size(397, 152)
        Me.Panel_CValuePermPasture.TabIndex = 128
        '
        'ComboBox_CPercentGroundCover
        '
        Me.ComboBox_CPercentGroundCover.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CPercentGroundCover.FormattingEnabled = True
        Me.ComboBox_CPercentGroundCover.Location = New System.Drawing.Point(184, 98)
        Me.ComboBox_CPercentGroundCover.Name = "ComboBox_CPercentGroundCover"
        Me.ComboBox_CPercentGroundCover.Size = New System.Drawing.Size(114, 21)
        Me.ComboBox_CPercentGroundCover.TabIndex = 31
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 102)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(176, 13)
        Me.Label42.TabIndex = 129
        Me.Label42.Text = "Soil Surface Percent Ground Cover:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 77)
        Me.Label47.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(125, 13)
        Me.Label47.TabIndex = 128
        Me.Label47.Text = "Soil Surface Cover Type:"
        '
        'ComboBox_CGroundCoverType
        '
        Me.ComboBox_CGroundCoverType.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CGroundCoverType.FormattingEnabled = True
        Me.ComboBox_CGroundCoverType.Location = New System.Drawing.Point(138, 73)
        Me.ComboBox_CGroundCoverType.Name = "ComboBox_CGroundCoverType"
        Me.ComboBox_CGroundCoverType.Size = New System.Drawing.Size(250, 21)
        Me.ComboBox_CGroundCoverType.TabIndex = 30
        '
        'ComboBox_CPercentVegCanopyCover
        '
        Me.ComboBox_CPercentVegCanopyCover.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CPercentVegCanopyCover.FormattingEnabled = True
        Me.ComboBox_CPercentVegCanopyCover.Location = New System.Drawing.Point(186, 46)
        Me.ComboBox_CPercentVegCanopyCover.Name = "ComboBox_CPercentVegCanopyCover"
        Me.ComboBox_CPercentVegCanopyCover.Size = New System.Drawing.Size(114, 21)
        Me.ComboBox_CPercentVegCanopyCover.TabIndex = 29
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 50)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(171, 13)
        Me.Label43.TabIndex = 124
        Me.Label43.Text = "Vegetative Canopy Percent Cover:"
        '
        'ComboBox_CVegCanopyType
        '
        Me.ComboBox_CVegCanopyType.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVegCanopyType.FormattingEnabled = True
        Me.ComboBox_CVegCanopyType.Location = New System.Drawing.Point(3, 20)
        Me.ComboBox_CVegCanopyType.Name = "ComboBox_CVegCanopyType"
        Me.ComboBox_CVegCanopyType.Size = New System.Drawing.Size(387, 21)
        Me.ComboBox_CVegCanopyType.TabIndex = 28
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(2, 3)
        Me.Label45.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(182, 13)
        Me.Label45.TabIndex = 120
        Me.Label45.Text = "Vegetative Canopy Type and Height:"
        '
        'Button_CValuePermPastureCalc
        '
        Me.Button_CValuePermPastureCalc.Image = My.Resources.Resources.refresh_vis
        Me.Button_CValuePermPastureCalc.Location = New System.Drawing.Point(346, 123)
        Me.Button_CValuePermPastureCalc.Name = "Button_CValuePermPastureCalc"
        Me.Button_CValuePermPastureCalc.Size = New System.Drawing.Size(41, 23)
        Me.Button_CValuePermPastureCalc.TabIndex = 32
        Me.Button_CValuePermPastureCalc.UseVisualStyleBackColor = True
        '
        'TextBox_CValuePermPasture
        '
        Me.TextBox_CValuePermPasture.BackColor = System.Drawing.Color.White
        Me.TextBox_CValuePermPasture.Location = New System.Drawing.Point(137, 124)
        Me.TextBox_CValuePermPasture.Name = "TextBox_CValuePermPasture"
        Me.TextBox_CValuePermPasture.ReadOnly = True
        Me.TextBox_CValuePermPasture.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_CValuePermPasture.TabIndex = 33
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 128)
        Me.Label46.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(47, 13)
        Me.Label46.TabIndex = 114
        Me.Label46.Text = "C Value:"
        '
        'Panel_CValueConstrMulch
        '
        Me.Panel_CValueConstrMulch.BackColor = System.Drawing.Color.Azure
        Me.Panel_CValueConstrMulch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CValueConstrMulch.Controls.Add(Me.TextBox_LengthLimitConstrMulch)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.Label48)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.Label44)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.ComboBox_CLandSlopePercent)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.ComboBox_CMulchRate)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.Label49)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.ComboBox_CTypeOfMulch)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.Label50)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.TextBox_CValueConstrMulch)
        Me.Panel_CValueConstrMulch.Controls.Add(Me.Label51)
        Me.Panel_CValueConstrMulch.Location = New System.Drawing.Point(210, 18)
        Me.Panel_CValueConstrMulch.Name = "Panel_CValueConstrMulch"
        Me.Panel_CValueConstrMulch.Size = New System.Drawing.Size(397, 152)
        Me.Panel_CValueConstrMulch.TabIndex = 128
        '
        'TextBox_LengthLimitConstrMulch
        '
        Me.TextBox_LengthLimitConstrMulch.BackColor = System.Drawing.Color.White
        Me.TextBox_LengthLimitConstrMulch.Location = New System.Drawing.Point(234, 80)
        Me.TextBox_LengthLimitConstrMulch.Name = "TextBox_LengthLimitConstrMulch"
        Me.TextBox_LengthLimitConstrMulch.ReadOnly = True
        Me.TextBox_LengthLimitConstrMulch.Size = New System.Drawing.Size(154, 20)
        Me.TextBox_LengthLimitConstrMulch.TabIndex = 37
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(2, 84)
        Me.Label48.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 13)
        Me.Label48.TabIndex = 127
        Me.Label48.Text = "Land Slope %:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(162, 83)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(67, 13)
        Me.Label44.TabIndex = 126
        Me.Label44.Text = "Length Limit:"
        '
        'ComboBox_CLandSlopePercent
        '
        Me.ComboBox_CLandSlopePercent.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CLandSlopePercent.FormattingEnabled = True
        Me.ComboBox_CLandSlopePercent.Location = New System.Drawing.Point(84, 79)
        Me.ComboBox_CLandSlopePercent.Name = "ComboBox_CLandSlopePercent"
        Me.ComboBox_CLandSlopePercent.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox_CLandSlopePercent.TabIndex = 36
        '
        'ComboBox_CMulchRate
        '
        Me.ComboBox_CMulchRate.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CMulchRate.FormattingEnabled = True
        Me.ComboBox_CMulchRate.Location = New System.Drawing.Point(81, 43)
        Me.ComboBox_CMulchRate.Name = "ComboBox_CMulchRate"
        Me.ComboBox_CMulchRate.Size = New System.Drawing.Size(311, 21)
        Me.ComboBox_CMulchRate.TabIndex = 35
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 46)
        Me.Label49.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 13)
        Me.Label49.TabIndex = 122
        Me.Label49.Text = "Mulch Rate:"
        '
        'ComboBox_CTypeOfMulch
        '
        Me.ComboBox_CTypeOfMulch.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CTypeOfMulch.FormattingEnabled = True
        Me.ComboBox_CTypeOfMulch.Location = New System.Drawing.Point(81, 12)
        Me.ComboBox_CTypeOfMulch.Name = "ComboBox_CTypeOfMulch"
        Me.ComboBox_CTypeOfMulch.Size = New System.Drawing.Size(311, 21)
        Me.ComboBox_CTypeOfMulch.TabIndex = 34
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(1, 17)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(78, 13)
        Me.Label50.TabIndex = 120
        Me.Label50.Text = "Type of Mulch:"
        '
        'TextBox_CValueConstrMulch
        '
        Me.TextBox_CValueConstrMulch.BackColor = System.Drawing.Color.White
        Me.TextBox_CValueConstrMulch.Location = New System.Drawing.Point(81, 117)
        Me.TextBox_CValueConstrMulch.Name = "TextBox_CValueConstrMulch"
        Me.TextBox_CValueConstrMulch.ReadOnly = True
        Me.TextBox_CValueConstrMulch.Size = New System.Drawing.Size(306, 20)
        Me.TextBox_CValueConstrMulch.TabIndex = 38
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 121)
        Me.Label51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(47, 13)
        Me.Label51.TabIndex = 114
        Me.Label51.Text = "C Value:"
        '
        'Panel_CValueMech
        '
        Me.Panel_CValueMech.BackColor = System.Drawing.Color.Azure
        Me.Panel_CValueMech.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CValueMech.Controls.Add(Me.ComboBox_CVWeedCover)
        Me.Panel_CValueMech.Controls.Add(Me.Label38)
        Me.Panel_CValueMech.Controls.Add(Me.ComboBox_CVSoilCondition)
        Me.Panel_CValueMech.Controls.Add(Me.Label37)
        Me.Panel_CValueMech.Controls.Add(Me.ComboBox_CVMulchCover)
        Me.Panel_CValueMech.Controls.Add(Me.Label36)
        Me.Panel_CValueMech.Controls.Add(Me.ComboBox_CVSitePrep)
        Me.Panel_CValueMech.Controls.Add(Me.Label34)
        Me.Panel_CValueMech.Controls.Add(Me.Button_CValueMech)
        Me.Panel_CValueMech.Controls.Add(Me.TextBox_CValueMech)
        Me.Panel_CValueMech.Controls.Add(Me.Label33)
        Me.Panel_CValueMech.Location = New System.Drawing.Point(210, 18)
        Me.Panel_CValueMech.Name = "Panel_CValueMech"
        Me.Panel_CValueMech.Size = New System.Drawing.Size(397, 152)
        Me.Panel_CValueMech.TabIndex = 118
        '
        'ComboBox_CVWeedCover
        '
        Me.ComboBox_CVWeedCover.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVWeedCover.FormattingEnabled = True
        Me.ComboBox_CVWeedCover.Location = New System.Drawing.Point(9, 85)
        Me.ComboBox_CVWeedCover.Name = "ComboBox_CVWeedCover"
        Me.ComboBox_CVWeedCover.Size = New System.Drawing.Size(373, 21)
        Me.ComboBox_CVWeedCover.TabIndex = 42
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 63)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 13)
        Me.Label38.TabIndex = 126
        Me.Label38.Text = "Weed Cover:"
        '
        'ComboBox_CVSoilCondition
        '
        Me.ComboBox_CVSoilCondition.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVSoilCondition.FormattingEnabled = True
        Me.ComboBox_CVSoilCondition.Location = New System.Drawing.Point(242, 31)
        Me.ComboBox_CVSoilCondition.Name = "ComboBox_CVSoilCondition"
        Me.ComboBox_CVSoilCondition.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox_CVSoilCondition.TabIndex = 41
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(168, 37)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(74, 13)
        Me.Label37.TabIndex = 124
        Me.Label37.Text = "Soil Condition:"
        '
        'ComboBox_CVMulchCover
        '
        Me.ComboBox_CVMulchCover.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVMulchCover.FormattingEnabled = True
        Me.ComboBox_CVMulchCover.Location = New System.Drawing.Point(96, 32)
        Me.ComboBox_CVMulchCover.Name = "ComboBox_CVMulchCover"
        Me.ComboBox_CVMulchCover.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox_CVMulchCover.TabIndex = 40
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(5, 36)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(87, 13)
        Me.Label36.TabIndex = 122
        Me.Label36.Text = "Mulch Cover (%):"
        '
        'ComboBox_CVSitePrep
        '
        Me.ComboBox_CVSitePrep.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_CVSitePrep.FormattingEnabled = True
        Me.ComboBox_CVSitePrep.Location = New System.Drawing.Point(96, 6)
        Me.ComboBox_CVSitePrep.Name = "ComboBox_CVSitePrep"
        Me.ComboBox_CVSitePrep.Size = New System.Drawing.Size(286, 21)
        Me.ComboBox_CVSitePrep.TabIndex = 39
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(5, 10)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(85, 13)
        Me.Label34.TabIndex = 120
        Me.Label34.Text = "Site Preparation:"
        '
        'Button_CValueMech
        '
        Me.Button_CValueMech.Image = My.Resources.Resources.refresh_vis
        Me.Button_CValueMech.Location = New System.Drawing.Point(341, 116)
        Me.Button_CValueMech.Name = "Button_CValueMech"
        Me.Button_CValueMech.Size = New System.Drawing.Size(41, 23)
        Me.Button_CValueMech.TabIndex = 43
        Me.Button_CValueMech.UseVisualStyleBackColor = True
        '
        'TextBox_CValueMech
        '
        Me.TextBox_CValueMech.BackColor = System.Drawing.Color.White
        Me.TextBox_CValueMech.Location = New System.Drawing.Point(96, 118)
        Me.TextBox_CValueMech.Name = "TextBox_CValueMech"
        Me.TextBox_CValueMech.ReadOnly = True
        Me.TextBox_CValueMech.Size = New System.Drawing.Size(212, 20)
        Me.TextBox_CValueMech.TabIndex = 44
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 121)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 13)
        Me.Label33.TabIndex = 114
        Me.Label33.Text = "C Value:"
        '
        'GroupBox_RValue
        '
        Me.GroupBox_RValue.Controls.Add(Me.RadioButton_RValueAB)
        Me.GroupBox_RValue.Controls.Add(Me.RadioButton_RValue)
        Me.GroupBox_RValue.Controls.Add(Me.Panel_RValuePredef)
        Me.GroupBox_RValue.Controls.Add(Me.Panel_RValueAB)
        Me.GroupBox_RValue.Location = New System.Drawing.Point(6, 26)
        Me.GroupBox_RValue.Name = "GroupBox_RValue"
        Me.GroupBox_RValue.Size = New System.Drawing.Size(622, 157)
        Me.GroupBox_RValue.TabIndex = 119
        Me.GroupBox_RValue.TabStop = False
        Me.GroupBox_RValue.Text = "Rainfall && Runoff Factor (R)"
        '
        'RadioButton_RValueAB
        '
        Me.RadioButton_RValueAB.AutoSize = True
        Me.RadioButton_RValueAB.Location = New System.Drawing.Point(14, 54)
        Me.RadioButton_RValueAB.Name = "RadioButton_RValueAB"
        Me.RadioButton_RValueAB.Size = New System.Drawing.Size(150, 17)
        Me.RadioButton_RValueAB.TabIndex = 3
        Me.RadioButton_RValueAB.Text = "Geo-Based Value (Alberta)"
        Me.RadioButton_RValueAB.UseVisualStyleBackColor = True
        '
        'RadioButton_RValue
        '
        Me.RadioButton_RValue.AutoSize = True
        Me.RadioButton_RValue.Checked = True
        Me.RadioButton_RValue.Location = New System.Drawing.Point(14, 27)
        Me.RadioButton_RValue.Name = "RadioButton_RValue"
        Me.RadioButton_RValue.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton_RValue.TabIndex = 1
        Me.RadioButton_RValue.TabStop = True
        Me.RadioButton_RValue.Text = "Predefined Value"
        Me.RadioButton_RValue.UseVisualStyleBackColor = True
        '
        'Panel_RValuePredef
        '
        Me.Panel_RValuePredef.BackColor = System.Drawing.Color.Azure
        Me.Panel_RValuePredef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_RValuePredef.Controls.Add(Me.TextBox_RValue1)
        Me.Panel_RValuePredef.Controls.Add(Me.Label17)
        Me.Panel_RValuePredef.Location = New System.Drawing.Point(210, 18)
        Me.Panel_RValuePredef.Name = "Panel_RValuePredef"
        Me.Panel_RValuePredef.Size = New System.Drawing.Size(397, 130)
        Me.Panel_RValuePredef.TabIndex = 3
        '
        'TextBox_RValue1
        '
        Me.TextBox_RValue1.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_RValue1.Location = New System.Drawing.Point(98, 25)
        Me.TextBox_RValue1.Name = "TextBox_RValue1"
        Me.TextBox_RValue1.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_RValue1.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(22, 28)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 13)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "R Value:"
        '
        'Panel_RValueAB
        '
        Me.Panel_RValueAB.BackColor = System.Drawing.Color.Azure
        Me.Panel_RValueAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_RValueAB.Controls.Add(Me.Label23)
        Me.Panel_RValueAB.Controls.Add(Me.Label22)
        Me.Panel_RValueAB.Controls.Add(Me.TextBox_TWP)
        Me.Panel_RValueAB.Controls.Add(Me.Label21)
        Me.Panel_RValueAB.Controls.Add(Me.Label20)
        Me.Panel_RValueAB.Controls.Add(Me.TextBox_RGE)
        Me.Panel_RValueAB.Controls.Add(Me.CheckBox_RWntrAdj)
        Me.Panel_RValueAB.Controls.Add(Me.Label16)
        Me.Panel_RValueAB.Controls.Add(Me.Button_RCalcAB)
        Me.Panel_RValueAB.Controls.Add(Me.ComboBox_Meridian)
        Me.Panel_RValueAB.Controls.Add(Me.Label18)
        Me.Panel_RValueAB.Controls.Add(Me.TextBox_RValueAB)
        Me.Panel_RValueAB.Controls.Add(Me.Label19)
        Me.Panel_RValueAB.Location = New System.Drawing.Point(210, 18)
        Me.Panel_RValueAB.Name = "Panel_RValueAB"
        Me.Panel_RValueAB.Size = New System.Drawing.Size(397, 130)
        Me.Panel_RValueAB.TabIndex = 118
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(165, 8)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "TWP"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(217, 27)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(10, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "-"
        '
        'TextBox_TWP
        '
        Me.TextBox_TWP.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_TWP.Location = New System.Drawing.Point(155, 24)
        Me.TextBox_TWP.Name = "TextBox_TWP"
        Me.TextBox_TWP.Size = New System.Drawing.Size(58, 20)
        Me.TextBox_TWP.TabIndex = 2
        Me.TextBox_TWP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(290, 27)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(10, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "-"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(240, 6)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 13)
        Me.Label20.TabIndex = 123
        Me.Label20.Text = "RGE"
        '
        'TextBox_RGE
        '
        Me.TextBox_RGE.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_RGE.Location = New System.Drawing.Point(228, 24)
        Me.TextBox_RGE.Name = "TextBox_RGE"
        Me.TextBox_RGE.Size = New System.Drawing.Size(58, 20)
        Me.TextBox_RGE.TabIndex = 3
        Me.TextBox_RGE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox_RWntrAdj
        '
        Me.CheckBox_RWntrAdj.AutoSize = True
        Me.CheckBox_RWntrAdj.Checked = True
        Me.CheckBox_RWntrAdj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_RWntrAdj.Location = New System.Drawing.Point(25, 55)
        Me.CheckBox_RWntrAdj.Name = "CheckBox_RWntrAdj"
        Me.CheckBox_RWntrAdj.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox_RWntrAdj.TabIndex = 5
        Me.CheckBox_RWntrAdj.Text = "Adjustment for Winter Conditions"
        Me.CheckBox_RWntrAdj.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(332, 6)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 13)
        Me.Label16.TabIndex = 120
        Me.Label16.Text = "M"
        '
        'Button_RCalcAB
        '
        Me.Button_RCalcAB.Image = My.Resources.Resources.refresh_vis
        Me.Button_RCalcAB.Location = New System.Drawing.Point(335, 81)
        Me.Button_RCalcAB.Name = "Button_RCalcAB"
        Me.Button_RCalcAB.Size = New System.Drawing.Size(41, 23)
        Me.Button_RCalcAB.TabIndex = 6
        Me.Button_RCalcAB.UseVisualStyleBackColor = True
        '
        'ComboBox_Meridian
        '
        Me.ComboBox_Meridian.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_Meridian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Meridian.FormattingEnabled = True
        Me.ComboBox_Meridian.Items.AddRange(New Object() {"", "W4", "W5", "W6"})
        Me.ComboBox_Meridian.Location = New System.Drawing.Point(303, 23)
        Me.ComboBox_Meridian.Name = "ComboBox_Meridian"
        Me.ComboBox_Meridian.Size = New System.Drawing.Size(73, 21)
        Me.ComboBox_Meridian.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 26)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 13)
        Me.Label18.TabIndex = 113
        Me.Label18.Text = "Legal Description:"
        '
        'TextBox_RValueAB
        '
        Me.TextBox_RValueAB.BackColor = System.Drawing.Color.White
        Me.TextBox_RValueAB.Location = New System.Drawing.Point(166, 83)
        Me.TextBox_RValueAB.Name = "TextBox_RValueAB"
        Me.TextBox_RValueAB.ReadOnly = True
        Me.TextBox_RValueAB.Size = New System.Drawing.Size(163, 20)
        Me.TextBox_RValueAB.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(23, 86)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 114
        Me.Label19.Text = "R Value:"
        '
        'GroupBox_LSValue
        '
        Me.GroupBox_LSValue.Controls.Add(Me.RadioButton_LSValueIrregSlope)
        Me.GroupBox_LSValue.Controls.Add(Me.RadioButton_LSValueCalculated)
        Me.GroupBox_LSValue.Controls.Add(Me.RadioButton_LSValue)
        Me.GroupBox_LSValue.Controls.Add(Me.Panel_LSValueCalculated)
        Me.GroupBox_LSValue.Controls.Add(Me.Panel_LSValuePredef)
        Me.GroupBox_LSValue.Controls.Add(Me.Panel_LSValueIrregSlope)
        Me.GroupBox_LSValue.Location = New System.Drawing.Point(6, 423)
        Me.GroupBox_LSValue.Name = "GroupBox_LSValue"
        Me.GroupBox_LSValue.Size = New System.Drawing.Size(622, 172)
        Me.GroupBox_LSValue.TabIndex = 112
        Me.GroupBox_LSValue.TabStop = False
        Me.GroupBox_LSValue.Text = "Slope Length && Steepness Factors (LS)"
        '
        'RadioButton_LSValueIrregSlope
        '
        Me.RadioButton_LSValueIrregSlope.AutoSize = True
        Me.RadioButton_LSValueIrregSlope.Location = New System.Drawing.Point(14, 77)
        Me.RadioButton_LSValueIrregSlope.Name = "RadioButton_LSValueIrregSlope"
        Me.RadioButton_LSValueIrregSlope.Size = New System.Drawing.Size(93, 17)
        Me.RadioButton_LSValueIrregSlope.TabIndex = 119
        Me.RadioButton_LSValueIrregSlope.Text = "Irregular Slope"
        Me.RadioButton_LSValueIrregSlope.UseVisualStyleBackColor = True
        Me.RadioButton_LSValueIrregSlope.Visible = False
        '
        'RadioButton_LSValueCalculated
        '
        Me.RadioButton_LSValueCalculated.AutoSize = True
        Me.RadioButton_LSValueCalculated.Checked = True
        Me.RadioButton_LSValueCalculated.Location = New System.Drawing.Point(14, 52)
        Me.RadioButton_LSValueCalculated.Name = "RadioButton_LSValueCalculated"
        Me.RadioButton_LSValueCalculated.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton_LSValueCalculated.TabIndex = 3
        Me.RadioButton_LSValueCalculated.TabStop = True
        Me.RadioButton_LSValueCalculated.Text = "Calculated Value"
        Me.RadioButton_LSValueCalculated.UseVisualStyleBackColor = True
        '
        'RadioButton_LSValue
        '
        Me.RadioButton_LSValue.AutoSize = True
        Me.RadioButton_LSValue.Location = New System.Drawing.Point(14, 27)
        Me.RadioButton_LSValue.Name = "RadioButton_LSValue"
        Me.RadioButton_LSValue.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton_LSValue.TabIndex = 1
        Me.RadioButton_LSValue.Text = "Predefined Value"
        Me.RadioButton_LSValue.UseVisualStyleBackColor = True
        '
        'Panel_LSValueCalculated
        '
        Me.Panel_LSValueCalculated.BackColor = System.Drawing.Color.Azure
        Me.Panel_LSValueCalculated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_LSValueCalculated.Controls.Add(Me.Button_LSCalc)
        Me.Panel_LSValueCalculated.Controls.Add(Me.ComboBox_RillRatio)
        Me.Panel_LSValueCalculated.Controls.Add(Me.Label8)
        Me.Panel_LSValueCalculated.Controls.Add(Me.TextBox_LSValue2)
        Me.Panel_LSValueCalculated.Controls.Add(Me.Label15)
        Me.Panel_LSValueCalculated.Controls.Add(Me.NumericUpDown_SlopeLength)
        Me.Panel_LSValueCalculated.Controls.Add(Me.Label7)
        Me.Panel_LSValueCalculated.Controls.Add(Me.NumericUpDown_SlopeSteepness)
        Me.Panel_LSValueCalculated.Controls.Add(Me.Label6)
        Me.Panel_LSValueCalculated.Location = New System.Drawing.Point(210, 18)
        Me.Panel_LSValueCalculated.Name = "Panel_LSValueCalculated"
        Me.Panel_LSValueCalculated.Size = New System.Drawing.Size(397, 143)
        Me.Panel_LSValueCalculated.TabIndex = 118
        '
        'Button_LSCalc
        '
        Me.Button_LSCalc.Image = My.Resources.Resources.refresh_vis
        Me.Button_LSCalc.Location = New System.Drawing.Point(334, 103)
        Me.Button_LSCalc.Name = "Button_LSCalc"
        Me.Button_LSCalc.Size = New System.Drawing.Size(41, 23)
        Me.Button_LSCalc.TabIndex = 23
        Me.Button_LSCalc.UseVisualStyleBackColor = True
        '
        'ComboBox_RillRatio
        '
        Me.ComboBox_RillRatio.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_RillRatio.FormattingEnabled = True
        Me.ComboBox_RillRatio.Location = New System.Drawing.Point(165, 70)
        Me.ComboBox_RillRatio.Name = "ComboBox_RillRatio"
        Me.ComboBox_RillRatio.Size = New System.Drawing.Size(211, 21)
        Me.ComboBox_RillRatio.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 73)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Rill/Interrill Ratio:"
        '
        'TextBox_LSValue2
        '
        Me.TextBox_LSValue2.BackColor = System.Drawing.Color.White
        Me.TextBox_LSValue2.Location = New System.Drawing.Point(165, 105)
        Me.TextBox_LSValue2.Name = "TextBox_LSValue2"
        Me.TextBox_LSValue2.ReadOnly = True
        Me.TextBox_LSValue2.Size = New System.Drawing.Size(163, 20)
        Me.TextBox_LSValue2.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(25, 108)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "LS Value:"
        '
        'NumericUpDown_SlopeLength
        '
        Me.NumericUpDown_SlopeLength.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeLength.Location = New System.Drawing.Point(165, 16)
        Me.NumericUpDown_SlopeLength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_SlopeLength.Name = "NumericUpDown_SlopeLength"
        Me.NumericUpDown_SlopeLength.Size = New System.Drawing.Size(58, 20)
        Me.NumericUpDown_SlopeLength.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 18)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 13)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "Slope length (m, horizontal):"
        '
        'NumericUpDown_SlopeSteepness
        '
        Me.NumericUpDown_SlopeSteepness.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeSteepness.DecimalPlaces = 1
        Me.NumericUpDown_SlopeSteepness.Location = New System.Drawing.Point(165, 42)
        Me.NumericUpDown_SlopeSteepness.Name = "NumericUpDown_SlopeSteepness"
        Me.NumericUpDown_SlopeSteepness.Size = New System.Drawing.Size(58, 20)
        Me.NumericUpDown_SlopeSteepness.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 44)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Slope Steepness (%):"
        '
        'Panel_LSValuePredef
        '
        Me.Panel_LSValuePredef.BackColor = System.Drawing.Color.Azure
        Me.Panel_LSValuePredef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_LSValuePredef.Controls.Add(Me.TextBox_LSValue1)
        Me.Panel_LSValuePredef.Controls.Add(Me.Label14)
        Me.Panel_LSValuePredef.Location = New System.Drawing.Point(210, 18)
        Me.Panel_LSValuePredef.Name = "Panel_LSValuePredef"
        Me.Panel_LSValuePredef.Size = New System.Drawing.Size(397, 143)
        Me.Panel_LSValuePredef.TabIndex = 117
        '
        'TextBox_LSValue1
        '
        Me.TextBox_LSValue1.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_LSValue1.Location = New System.Drawing.Point(98, 25)
        Me.TextBox_LSValue1.Name = "TextBox_LSValue1"
        Me.TextBox_LSValue1.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_LSValue1.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 28)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 13)
        Me.Label14.TabIndex = 114
        Me.Label14.Text = "LS Value:"
        '
        'Panel_LSValueIrregSlope
        '
        Me.Panel_LSValueIrregSlope.BackColor = System.Drawing.Color.Azure
        Me.Panel_LSValueIrregSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.NumericUpDown_SlopeSteepness5)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Steepness5)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Segment5)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.NumericUpDown_SlopeSteepness4)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Steepness4)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Segment4)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.NumericUpDown_SlopeSteepness3)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Steepness3)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Segment3)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.NumericUpDown_SlopeSteepness2)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Steepness2)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Segment2)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Segment1)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.ComboBox_IrregSlopeNumOfSegments)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label60)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Button_LSIrregSlope)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.ComboBox_IrregSlopeRillInterrill)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label56)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.TextBox_LSValueIrregSlope)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label57)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.NumericUpDown_SlopeLength1)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_SLength1)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.NumericUpDown_SlopeSteepness1)
        Me.Panel_LSValueIrregSlope.Controls.Add(Me.Label_Steepness1)
        Me.Panel_LSValueIrregSlope.Location = New System.Drawing.Point(210, 18)
        Me.Panel_LSValueIrregSlope.Name = "Panel_LSValueIrregSlope"
        Me.Panel_LSValueIrregSlope.Size = New System.Drawing.Size(397, 178)
        Me.Panel_LSValueIrregSlope.TabIndex = 120
        Me.Panel_LSValueIrregSlope.Visible = False
        '
        'NumericUpDown_SlopeSteepness5
        '
        Me.NumericUpDown_SlopeSteepness5.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeSteepness5.DecimalPlaces = 1
        Me.NumericUpDown_SlopeSteepness5.Location = New System.Drawing.Point(330, 121)
        Me.NumericUpDown_SlopeSteepness5.Name = "NumericUpDown_SlopeSteepness5"
        Me.NumericUpDown_SlopeSteepness5.Size = New System.Drawing.Size(61, 20)
        Me.NumericUpDown_SlopeSteepness5.TabIndex = 29
        '
        'Label_Steepness5
        '
        Me.Label_Steepness5.AutoSize = True
        Me.Label_Steepness5.Location = New System.Drawing.Point(247, 125)
        Me.Label_Steepness5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Steepness5.Name = "Label_Steepness5"
        Me.Label_Steepness5.Size = New System.Drawing.Size(77, 13)
        Me.Label_Steepness5.TabIndex = 139
        Me.Label_Steepness5.Text = "Steepness (%):"
        '
        'Label_Segment5
        '
        Me.Label_Segment5.AutoSize = True
        Me.Label_Segment5.Location = New System.Drawing.Point(155, 125)
        Me.Label_Segment5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Segment5.Name = "Label_Segment5"
        Me.Label_Segment5.Size = New System.Drawing.Size(65, 13)
        Me.Label_Segment5.TabIndex = 138
        Me.Label_Segment5.Text = "Segment #5"
        '
        'NumericUpDown_SlopeSteepness4
        '
        Me.NumericUpDown_SlopeSteepness4.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeSteepness4.DecimalPlaces = 1
        Me.NumericUpDown_SlopeSteepness4.Location = New System.Drawing.Point(330, 98)
        Me.NumericUpDown_SlopeSteepness4.Name = "NumericUpDown_SlopeSteepness4"
        Me.NumericUpDown_SlopeSteepness4.Size = New System.Drawing.Size(61, 20)
        Me.NumericUpDown_SlopeSteepness4.TabIndex = 28
        '
        'Label_Steepness4
        '
        Me.Label_Steepness4.AutoSize = True
        Me.Label_Steepness4.Location = New System.Drawing.Point(247, 102)
        Me.Label_Steepness4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Steepness4.Name = "Label_Steepness4"
        Me.Label_Steepness4.Size = New System.Drawing.Size(77, 13)
        Me.Label_Steepness4.TabIndex = 134
        Me.Label_Steepness4.Text = "Steepness (%):"
        '
        'Label_Segment4
        '
        Me.Label_Segment4.AutoSize = True
        Me.Label_Segment4.Location = New System.Drawing.Point(155, 102)
        Me.Label_Segment4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Segment4.Name = "Label_Segment4"
        Me.Label_Segment4.Size = New System.Drawing.Size(65, 13)
        Me.Label_Segment4.TabIndex = 133
        Me.Label_Segment4.Text = "Segment #4"
        '
        'NumericUpDown_SlopeSteepness3
        '
        Me.NumericUpDown_SlopeSteepness3.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeSteepness3.DecimalPlaces = 1
        Me.NumericUpDown_SlopeSteepness3.Location = New System.Drawing.Point(330, 75)
        Me.NumericUpDown_SlopeSteepness3.Name = "NumericUpDown_SlopeSteepness3"
        Me.NumericUpDown_SlopeSteepness3.Size = New System.Drawing.Size(61, 20)
        Me.NumericUpDown_SlopeSteepness3.TabIndex = 27
        '
        'Label_Steepness3
        '
        Me.Label_Steepness3.AutoSize = True
        Me.Label_Steepness3.Location = New System.Drawing.Point(247, 79)
        Me.Label_Steepness3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Steepness3.Name = "Label_Steepness3"
        Me.Label_Steepness3.Size = New System.Drawing.Size(77, 13)
        Me.Label_Steepness3.TabIndex = 129
        Me.Label_Steepness3.Text = "Steepness (%):"
        '
        'Label_Segment3
        '
        Me.Label_Segment3.AutoSize = True
        Me.Label_Segment3.Location = New System.Drawing.Point(155, 79)
        Me.Label_Segment3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Segment3.Name = "Label_Segment3"
        Me.Label_Segment3.Size = New System.Drawing.Size(65, 13)
        Me.Label_Segment3.TabIndex = 128
        Me.Label_Segment3.Text = "Segment #3"
        '
        'NumericUpDown_SlopeSteepness2
        '
        Me.NumericUpDown_SlopeSteepness2.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeSteepness2.DecimalPlaces = 1
        Me.NumericUpDown_SlopeSteepness2.Location = New System.Drawing.Point(330, 52)
        Me.NumericUpDown_SlopeSteepness2.Name = "NumericUpDown_SlopeSteepness2"
        Me.NumericUpDown_SlopeSteepness2.Size = New System.Drawing.Size(61, 20)
        Me.NumericUpDown_SlopeSteepness2.TabIndex = 26
        '
        'Label_Steepness2
        '
        Me.Label_Steepness2.AutoSize = True
        Me.Label_Steepness2.Location = New System.Drawing.Point(247, 56)
        Me.Label_Steepness2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Steepness2.Name = "Label_Steepness2"
        Me.Label_Steepness2.Size = New System.Drawing.Size(77, 13)
        Me.Label_Steepness2.TabIndex = 124
        Me.Label_Steepness2.Text = "Steepness (%):"
        '
        'Label_Segment2
        '
        Me.Label_Segment2.AutoSize = True
        Me.Label_Segment2.Location = New System.Drawing.Point(155, 56)
        Me.Label_Segment2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Segment2.Name = "Label_Segment2"
        Me.Label_Segment2.Size = New System.Drawing.Size(65, 13)
        Me.Label_Segment2.TabIndex = 123
        Me.Label_Segment2.Text = "Segment #2"
        '
        'Label_Segment1
        '
        Me.Label_Segment1.AutoSize = True
        Me.Label_Segment1.Location = New System.Drawing.Point(155, 33)
        Me.Label_Segment1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Segment1.Name = "Label_Segment1"
        Me.Label_Segment1.Size = New System.Drawing.Size(93, 13)
        Me.Label_Segment1.TabIndex = 122
        Me.Label_Segment1.Text = "Segment #1 (Top)"
        '
        'ComboBox_IrregSlopeNumOfSegments
        '
        Me.ComboBox_IrregSlopeNumOfSegments.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_IrregSlopeNumOfSegments.FormattingEnabled = True
        Me.ComboBox_IrregSlopeNumOfSegments.Location = New System.Drawing.Point(328, 4)
        Me.ComboBox_IrregSlopeNumOfSegments.Name = "ComboBox_IrregSlopeNumOfSegments"
        Me.ComboBox_IrregSlopeNumOfSegments.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox_IrregSlopeNumOfSegments.TabIndex = 24
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(247, 7)
        Me.Label60.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(79, 13)
        Me.Label60.TabIndex = 120
        Me.Label60.Text = "# of Segments:"
        '
        'Button_LSIrregSlope
        '
        Me.Button_LSIrregSlope.Image = My.Resources.Resources.refresh_vis
        Me.Button_LSIrregSlope.Location = New System.Drawing.Point(330, 147)
        Me.Button_LSIrregSlope.Name = "Button_LSIrregSlope"
        Me.Button_LSIrregSlope.Size = New System.Drawing.Size(41, 23)
        Me.Button_LSIrregSlope.TabIndex = 30
        Me.Button_LSIrregSlope.UseVisualStyleBackColor = True
        '
        'ComboBox_IrregSlopeRillInterrill
        '
        Me.ComboBox_IrregSlopeRillInterrill.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_IrregSlopeRillInterrill.FormattingEnabled = True
        Me.ComboBox_IrregSlopeRillInterrill.Location = New System.Drawing.Point(93, 3)
        Me.ComboBox_IrregSlopeRillInterrill.Name = "ComboBox_IrregSlopeRillInterrill"
        Me.ComboBox_IrregSlopeRillInterrill.Size = New System.Drawing.Size(146, 21)
        Me.ComboBox_IrregSlopeRillInterrill.TabIndex = 20
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(5, 7)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(87, 13)
        Me.Label56.TabIndex = 113
        Me.Label56.Text = "Rill/Interrill Ratio:"
        '
        'TextBox_LSValueIrregSlope
        '
        Me.TextBox_LSValueIrregSlope.BackColor = System.Drawing.Color.White
        Me.TextBox_LSValueIrregSlope.Location = New System.Drawing.Point(155, 149)
        Me.TextBox_LSValueIrregSlope.Name = "TextBox_LSValueIrregSlope"
        Me.TextBox_LSValueIrregSlope.ReadOnly = True
        Me.TextBox_LSValueIrregSlope.Size = New System.Drawing.Size(169, 20)
        Me.TextBox_LSValueIrregSlope.TabIndex = 31
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(4, 152)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(53, 13)
        Me.Label57.TabIndex = 114
        Me.Label57.Text = "LS Value:"
        '
        'NumericUpDown_SlopeLength1
        '
        Me.NumericUpDown_SlopeLength1.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeLength1.Location = New System.Drawing.Point(93, 31)
        Me.NumericUpDown_SlopeLength1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_SlopeLength1.Name = "NumericUpDown_SlopeLength1"
        Me.NumericUpDown_SlopeLength1.Size = New System.Drawing.Size(58, 20)
        Me.NumericUpDown_SlopeLength1.TabIndex = 116
        '
        'Label_SLength1
        '
        Me.Label_SLength1.AutoSize = True
        Me.Label_SLength1.Location = New System.Drawing.Point(3, 34)
        Me.Label_SLength1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_SLength1.Name = "Label_SLength1"
        Me.Label_SLength1.Size = New System.Drawing.Size(87, 13)
        Me.Label_SLength1.TabIndex = 115
        Me.Label_SLength1.Text = "Total Length (m):"
        '
        'NumericUpDown_SlopeSteepness1
        '
        Me.NumericUpDown_SlopeSteepness1.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_SlopeSteepness1.DecimalPlaces = 1
        Me.NumericUpDown_SlopeSteepness1.Location = New System.Drawing.Point(330, 29)
        Me.NumericUpDown_SlopeSteepness1.Name = "NumericUpDown_SlopeSteepness1"
        Me.NumericUpDown_SlopeSteepness1.Size = New System.Drawing.Size(61, 20)
        Me.NumericUpDown_SlopeSteepness1.TabIndex = 25
        '
        'Label_Steepness1
        '
        Me.Label_Steepness1.AutoSize = True
        Me.Label_Steepness1.Location = New System.Drawing.Point(247, 33)
        Me.Label_Steepness1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Steepness1.Name = "Label_Steepness1"
        Me.Label_Steepness1.Size = New System.Drawing.Size(77, 13)
        Me.Label_Steepness1.TabIndex = 113
        Me.Label_Steepness1.Text = "Steepness (%):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 46
        '
        'Button_Go
        '
        Me.Button_Go.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Go.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_Go.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button_Go.Location = New System.Drawing.Point(1123, 604)
        Me.Button_Go.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_Go.Name = "Button_Go"
        Me.Button_Go.Size = New System.Drawing.Size(124, 27)
        Me.Button_Go.TabIndex = 55
        Me.Button_Go.Text = "GO!"
        Me.Button_Go.UseVisualStyleBackColor = True
        '
        'RichTextBox_Output
        '
        Me.RichTextBox_Output.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Output.Location = New System.Drawing.Point(637, 429)
        Me.RichTextBox_Output.Name = "RichTextBox_Output"
        Me.RichTextBox_Output.Size = New System.Drawing.Size(610, 159)
        Me.RichTextBox_Output.TabIndex = 54
        Me.RichTextBox_Output.Text = ""
        '
        'GroupBox_KValue
        '
        Me.GroupBox_KValue.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_KValue.Controls.Add(Me.RadioButton_KValueCalculated)
        Me.GroupBox_KValue.Controls.Add(Me.RadioButton_KValueCode)
        Me.GroupBox_KValue.Controls.Add(Me.RadioButton_KValue)
        Me.GroupBox_KValue.Controls.Add(Me.Panel_KValueCalculated)
        Me.GroupBox_KValue.Controls.Add(Me.Panel_KValueCode)
        Me.GroupBox_KValue.Controls.Add(Me.Panel_KValue)
        Me.GroupBox_KValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_KValue.Location = New System.Drawing.Point(6, 199)
        Me.GroupBox_KValue.Name = "GroupBox_KValue"
        Me.GroupBox_KValue.Size = New System.Drawing.Size(622, 211)
        Me.GroupBox_KValue.TabIndex = 111
        Me.GroupBox_KValue.TabStop = False
        Me.GroupBox_KValue.Text = "Soil Erodibility Factor (K)"
        '
        'RadioButton_KValueCalculated
        '
        Me.RadioButton_KValueCalculated.AutoSize = True
        Me.RadioButton_KValueCalculated.Location = New System.Drawing.Point(14, 71)
        Me.RadioButton_KValueCalculated.Name = "RadioButton_KValueCalculated"
        Me.RadioButton_KValueCalculated.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton_KValueCalculated.TabIndex = 2
        Me.RadioButton_KValueCalculated.Text = "Calculated Value"
        Me.RadioButton_KValueCalculated.UseVisualStyleBackColor = True
        '
        'RadioButton_KValueCode
        '
        Me.RadioButton_KValueCode.AutoSize = True
        Me.RadioButton_KValueCode.Location = New System.Drawing.Point(14, 48)
        Me.RadioButton_KValueCode.Name = "RadioButton_KValueCode"
        Me.RadioButton_KValueCode.Size = New System.Drawing.Size(188, 17)
        Me.RadioButton_KValueCode.TabIndex = 1
        Me.RadioButton_KValueCode.Text = "Textural Classification Code Based"
        Me.RadioButton_KValueCode.UseVisualStyleBackColor = True
        '
        'RadioButton_KValue
        '
        Me.RadioButton_KValue.AutoSize = True
        Me.RadioButton_KValue.Checked = True
        Me.RadioButton_KValue.Location = New System.Drawing.Point(14, 25)
        Me.RadioButton_KValue.Name = "RadioButton_KValue"
        Me.RadioButton_KValue.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton_KValue.TabIndex = 0
        Me.RadioButton_KValue.TabStop = True
        Me.RadioButton_KValue.Text = "Predefined Value"
        Me.RadioButton_KValue.UseVisualStyleBackColor = True
        '
        'Panel_KValueCalculated
        '
        Me.Panel_KValueCalculated.BackColor = System.Drawing.Color.Azure
        Me.Panel_KValueCalculated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_KValueCalculated.Controls.Add(Me.Label_OMLimit)
        Me.Panel_KValueCalculated.Controls.Add(Me.Button_KVCalc)
        Me.Panel_KValueCalculated.Controls.Add(Me.TextBox_KValue3)
        Me.Panel_KValueCalculated.Controls.Add(Me.Label12)
        Me.Panel_KValueCalculated.Controls.Add(Me.ComboBox_PPCode)
        Me.Panel_KValueCalculated.Controls.Add(Me.Label5)
        Me.Panel_KValueCalculated.Controls.Add(Me.ComboBox_SSCode)
        Me.Panel_KValueCalculated.Controls.Add(Me.Label4)
        Me.Panel_KValueCalculated.Controls.Add(Me.NumericUpDown_PctOM)
        Me.Panel_KValueCalculated.Controls.Add(Me.Label3)
        Me.Panel_KValueCalculated.Controls.Add(Me.Label2)
        Me.Panel_KValueCalculated.Controls.Add(Me.NumericUpDown_PctSand)
        Me.Panel_KValueCalculated.Controls.Add(Me.NumericUpDown_PctSilt)
        Me.Panel_KValueCalculated.Controls.Add(Me.Label25)
        Me.Panel_KValueCalculated.Location = New System.Drawing.Point(210, 18)
        Me.Panel_KValueCalculated.Name = "Panel_KValueCalculated"
        Me.Panel_KValueCalculated.Size = New System.Drawing.Size(397, 170)
        Me.Panel_KValueCalculated.TabIndex = 116
        '
        'Label_OMLimit
        '
        Me.Label_OMLimit.AutoSize = True
        Me.Label_OMLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_OMLimit.ForeColor = System.Drawing.Color.Sienna
        Me.Label_OMLimit.Location = New System.Drawing.Point(243, 50)
        Me.Label_OMLimit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_OMLimit.Name = "Label_OMLimit"
        Me.Label_OMLimit.Size = New System.Drawing.Size(125, 13)
        Me.Label_OMLimit.TabIndex = 117
        Me.Label_OMLimit.Text = "4% OM Limit Applies!"
        Me.Label_OMLimit.Visible = False
        '
        'Button_KVCalc
        '
        Me.Button_KVCalc.Image = My.Resources.Resources.refresh_vis
        Me.Button_KVCalc.Location = New System.Drawing.Point(327, 132)
        Me.Button_KVCalc.Name = "Button_KVCalc"
        Me.Button_KVCalc.Size = New System.Drawing.Size(41, 23)
        Me.Button_KVCalc.TabIndex = 17
        Me.Button_KVCalc.UseVisualStyleBackColor = True
        '
        'TextBox_KValue3
        '
        Me.TextBox_KValue3.BackColor = System.Drawing.Color.White
        Me.TextBox_KValue3.Location = New System.Drawing.Point(173, 134)
        Me.TextBox_KValue3.Name = "TextBox_KValue3"
        Me.TextBox_KValue3.ReadOnly = True
        Me.TextBox_KValue3.Size = New System.Drawing.Size(145, 20)
        Me.TextBox_KValue3.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 137)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "K Value:"
        '
        'ComboBox_PPCode
        '
        Me.ComboBox_PPCode.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_PPCode.FormattingEnabled = True
        Me.ComboBox_PPCode.Location = New System.Drawing.Point(173, 100)
        Me.ComboBox_PPCode.Name = "ComboBox_PPCode"
        Me.ComboBox_PPCode.Size = New System.Drawing.Size(204, 21)
        Me.ComboBox_PPCode.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 103)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "Profile Permeability Class:"
        '
        'ComboBox_SSCode
        '
        Me.ComboBox_SSCode.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_SSCode.FormattingEnabled = True
        Me.ComboBox_SSCode.Location = New System.Drawing.Point(173, 73)
        Me.ComboBox_SSCode.Name = "ComboBox_SSCode"
        Me.ComboBox_SSCode.Size = New System.Drawing.Size(204, 21)
        Me.ComboBox_SSCode.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 77)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Soil Structure Code:"
        '
        'NumericUpDown_PctOM
        '
        Me.NumericUpDown_PctOM.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_PctOM.DecimalPlaces = 1
        Me.NumericUpDown_PctOM.Location = New System.Drawing.Point(173, 47)
        Me.NumericUpDown_PctOM.Name = "NumericUpDown_PctOM"
        Me.NumericUpDown_PctOM.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown_PctOM.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 49)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "Percent Organic Matter:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(243, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Percent Sand:"
        '
        'NumericUpDown_PctSand
        '
        Me.NumericUpDown_PctSand.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_PctSand.Location = New System.Drawing.Point(323, 21)
        Me.NumericUpDown_PctSand.Name = "NumericUpDown_PctSand"
        Me.NumericUpDown_PctSand.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown_PctSand.TabIndex = 13
        '
        'NumericUpDown_PctSilt
        '
        Me.NumericUpDown_PctSilt.BackColor = System.Drawing.SystemColors.Info
        Me.NumericUpDown_PctSilt.Location = New System.Drawing.Point(173, 21)
        Me.NumericUpDown_PctSilt.Name = "NumericUpDown_PctSilt"
        Me.NumericUpDown_PctSilt.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown_PctSilt.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 23)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(148, 13)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "Percent Silt && Very Fine Sand:"
        '
        'Panel_KValueCode
        '
        Me.Panel_KValueCode.BackColor = System.Drawing.Color.Azure
        Me.Panel_KValueCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_KValueCode.Controls.Add(Me.TextBox_KValue2)
        Me.Panel_KValueCode.Controls.Add(Me.Label11)
        Me.Panel_KValueCode.Controls.Add(Me.ComboBox_PctOM)
        Me.Panel_KValueCode.Controls.Add(Me.Label10)
        Me.Panel_KValueCode.Controls.Add(Me.ComboBox_TextureClass)
        Me.Panel_KValueCode.Controls.Add(Me.Label9)
        Me.Panel_KValueCode.Location = New System.Drawing.Point(210, 18)
        Me.Panel_KValueCode.Name = "Panel_KValueCode"
        Me.Panel_KValueCode.Size = New System.Drawing.Size(397, 170)
        Me.Panel_KValueCode.TabIndex = 114
        '
        'TextBox_KValue2
        '
        Me.TextBox_KValue2.BackColor = System.Drawing.Color.White
        Me.TextBox_KValue2.Location = New System.Drawing.Point(97, 85)
        Me.TextBox_KValue2.Name = "TextBox_KValue2"
        Me.TextBox_KValue2.ReadOnly = True
        Me.TextBox_KValue2.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_KValue2.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 88)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 114
        Me.Label11.Text = "K Value:"
        '
        'ComboBox_PctOM
        '
        Me.ComboBox_PctOM.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_PctOM.FormattingEnabled = True
        Me.ComboBox_PctOM.Location = New System.Drawing.Point(140, 52)
        Me.ComboBox_PctOM.Name = "ComboBox_PctOM"
        Me.ComboBox_PctOM.Size = New System.Drawing.Size(119, 21)
        Me.ComboBox_PctOM.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 57)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Percent Organic Matter:"
        '
        'ComboBox_TextureClass
        '
        Me.ComboBox_TextureClass.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox_TextureClass.FormattingEnabled = True
        Me.ComboBox_TextureClass.Location = New System.Drawing.Point(97, 20)
        Me.ComboBox_TextureClass.Name = "ComboBox_TextureClass"
        Me.ComboBox_TextureClass.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox_TextureClass.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "Texture Class:"
        '
        'Panel_KValue
        '
        Me.Panel_KValue.BackColor = System.Drawing.Color.Azure
        Me.Panel_KValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_KValue.Controls.Add(Me.TextBox_KValue1)
        Me.Panel_KValue.Controls.Add(Me.Label13)
        Me.Panel_KValue.Location = New System.Drawing.Point(210, 18)
        Me.Panel_KValue.Name = "Panel_KValue"
        Me.Panel_KValue.Size = New System.Drawing.Size(397, 170)
        Me.Panel_KValue.TabIndex = 116
        '
        'TextBox_KValue1
        '
        Me.TextBox_KValue1.BackColor = System.Drawing.Color.Ivory
        Me.TextBox_KValue1.Location = New System.Drawing.Point(97, 25)
        Me.TextBox_KValue1.Name = "TextBox_KValue1"
        Me.TextBox_KValue1.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_KValue1.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 28)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 114
        Me.Label13.Text = "K Value:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.ComboBox_FileFormat)
        Me.TabPage2.Controls.Add(Me.Button_SaveBatchToCSV)
        Me.TabPage2.Controls.Add(Me.Button_CalcBatch)
        Me.TabPage2.Controls.Add(Me.Button_UploadFile)
        Me.TabPage2.Controls.Add(Me.DataGridView_Batch)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1253, 639)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Batch Calculation"
        '
        'Label52
        '
        Me.Label52.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(5, 25)
        Me.Label52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(61, 13)
        Me.Label52.TabIndex = 83
        Me.Label52.Text = "File Format:"
        '
        'ComboBox_FileFormat
        '
        Me.ComboBox_FileFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_FileFormat.FormattingEnabled = True
        Me.ComboBox_FileFormat.Location = New System.Drawing.Point(80, 20)
        Me.ComboBox_FileFormat.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox_FileFormat.Name = "ComboBox_FileFormat"
        Me.ComboBox_FileFormat.Size = New System.Drawing.Size(444, 24)
        Me.ComboBox_FileFormat.TabIndex = 58
        '
        'Button_SaveBatchToCSV
        '
        Me.Button_SaveBatchToCSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_SaveBatchToCSV.Enabled = False
        Me.Button_SaveBatchToCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_SaveBatchToCSV.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button_SaveBatchToCSV.Location = New System.Drawing.Point(776, 592)
        Me.Button_SaveBatchToCSV.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_SaveBatchToCSV.Name = "Button_SaveBatchToCSV"
        Me.Button_SaveBatchToCSV.Size = New System.Drawing.Size(227, 39)
        Me.Button_SaveBatchToCSV.TabIndex = 62
        Me.Button_SaveBatchToCSV.Text = "Save to CSV"
        Me.Button_SaveBatchToCSV.UseVisualStyleBackColor = True
        '
        'Button_CalcBatch
        '
        Me.Button_CalcBatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_CalcBatch.Enabled = False
        Me.Button_CalcBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_CalcBatch.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button_CalcBatch.Location = New System.Drawing.Point(1021, 592)
        Me.Button_CalcBatch.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_CalcBatch.Name = "Button_CalcBatch"
        Me.Button_CalcBatch.Size = New System.Drawing.Size(227, 39)
        Me.Button_CalcBatch.TabIndex = 61
        Me.Button_CalcBatch.Text = "Calculate"
        Me.Button_CalcBatch.UseVisualStyleBackColor = True
        '
        'Button_UploadFile
        '
        Me.Button_UploadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_UploadFile.Enabled = False
        Me.Button_UploadFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_UploadFile.ForeColor = System.Drawing.Color.Navy
        Me.Button_UploadFile.Location = New System.Drawing.Point(1021, 10)
        Me.Button_UploadFile.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_UploadFile.Name = "Button_UploadFile"
        Me.Button_UploadFile.Size = New System.Drawing.Size(227, 42)
        Me.Button_UploadFile.TabIndex = 59
        Me.Button_UploadFile.Text = "Upload File"
        Me.Button_UploadFile.UseVisualStyleBackColor = True
        '
        'DataGridView_Batch
        '
        Me.DataGridView_Batch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Batch.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Batch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Batch.ColumnHeadersHeight = 32
        Me.DataGridView_Batch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Batch.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Batch.Location = New System.Drawing.Point(4, 56)
        Me.DataGridView_Batch.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGridView_Batch.MultiSelect = False
        Me.DataGridView_Batch.Name = "DataGridView_Batch"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Batch.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Batch.RowTemplate.Height = 24
        Me.DataGridView_Batch.Size = New System.Drawing.Size(1245, 532)
        Me.DataGridView_Batch.TabIndex = 60
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.WebBrowser_Help)
        Me.TabPage3.Controls.Add(Me.Button_About)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1253, 639)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Help"
        '
        'WebBrowser_Help
        '
        Me.WebBrowser_Help.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser_Help.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser_Help.Location = New System.Drawing.Point(7, 6)
        Me.WebBrowser_Help.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Help.Name = "WebBrowser_Help"
        Me.WebBrowser_Help.Size = New System.Drawing.Size(1240, 581)
        Me.WebBrowser_Help.TabIndex = 64
        '
        'Button_About
        '
        Me.Button_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_About.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_About.ForeColor = System.Drawing.Color.Green
        Me.Button_About.Location = New System.Drawing.Point(1021, 592)
        Me.Button_About.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(227, 39)
        Me.Button_About.TabIndex = 65
        Me.Button_About.Text = "About Soil Erosion Calculator"
        Me.Button_About.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Button_CancelPK)
        Me.TabPage4.Controls.Add(Me.Button_UpdatePK)
        Me.TabPage4.Controls.Add(Me.Label_LicenseStatus)
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.Button_EditPK)
        Me.TabPage4.Controls.Add(Me.TextBox_ActivationCode)
        Me.TabPage4.Controls.Add(Me.TextBox_ProductKey)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1253, 639)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Software Activation"
        '
        'Button_CancelPK
        '
        Me.Button_CancelPK.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_CancelPK.ForeColor = System.Drawing.Color.Peru
        Me.Button_CancelPK.Location = New System.Drawing.Point(379, 88)
        Me.Button_CancelPK.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_CancelPK.Name = "Button_CancelPK"
        Me.Button_CancelPK.Size = New System.Drawing.Size(64, 27)
        Me.Button_CancelPK.TabIndex = 70
        Me.Button_CancelPK.Text = "Cancel"
        Me.Button_CancelPK.UseVisualStyleBackColor = True
        Me.Button_CancelPK.Visible = False
        '
        'Button_UpdatePK
        '
        Me.Button_UpdatePK.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_UpdatePK.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button_UpdatePK.Location = New System.Drawing.Point(311, 88)
        Me.Button_UpdatePK.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_UpdatePK.Name = "Button_UpdatePK"
        Me.Button_UpdatePK.Size = New System.Drawing.Size(64, 27)
        Me.Button_UpdatePK.TabIndex = 69
        Me.Button_UpdatePK.Text = "Update"
        Me.Button_UpdatePK.UseVisualStyleBackColor = True
        Me.Button_UpdatePK.Visible = False
        '
        'Label_LicenseStatus
        '
        Me.Label_LicenseStatus.AutoSize = True
        Me.Label_LicenseStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_LicenseStatus.Location = New System.Drawing.Point(110, 95)
        Me.Label_LicenseStatus.Name = "Label_LicenseStatus"
        Me.Label_LicenseStatus.Size = New System.Drawing.Size(183, 13)
        Me.Label_LicenseStatus.TabIndex = 14
        Me.Label_LicenseStatus.Text = "Evaluation Copy. Days Left: 15"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 95)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(80, 13)
        Me.Label55.TabIndex = 13
        Me.Label55.Text = "License Status:"
        '
        'Button_EditPK
        '
        Me.Button_EditPK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_EditPK.ForeColor = System.Drawing.Color.Navy
        Me.Button_EditPK.Location = New System.Drawing.Point(453, 26)
        Me.Button_EditPK.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_EditPK.Name = "Button_EditPK"
        Me.Button_EditPK.Size = New System.Drawing.Size(68, 54)
        Me.Button_EditPK.TabIndex = 66
        Me.Button_EditPK.Text = "Edit"
        Me.Button_EditPK.UseVisualStyleBackColor = True
        '
        'TextBox_ActivationCode
        '
        Me.TextBox_ActivationCode.Location = New System.Drawing.Point(113, 59)
        Me.TextBox_ActivationCode.Name = "TextBox_ActivationCode"
        Me.TextBox_ActivationCode.ReadOnly = True
        Me.TextBox_ActivationCode.Size = New System.Drawing.Size(330, 20)
        Me.TextBox_ActivationCode.TabIndex = 68
        '
        'TextBox_ProductKey
        '
        Me.TextBox_ProductKey.Location = New System.Drawing.Point(113, 27)
        Me.TextBox_ProductKey.Name = "TextBox_ProductKey"
        Me.TextBox_ProductKey.ReadOnly = True
        Me.TextBox_ProductKey.Size = New System.Drawing.Size(330, 20)
        Me.TextBox_ProductKey.TabIndex = 67
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(20, 62)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(85, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Activation Code:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(20, 30)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(68, 13)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Product Key:"
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 666)
        Me.Controls.Add(Me.TabControl_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Soil Erosion Calculator (RUSLEFAC)"
        Me.TabControl_Main.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox_PValue.ResumeLayout(False)
        Me.GroupBox_PValue.PerformLayout()
        Me.Panel_PValueCalculated.ResumeLayout(False)
        Me.Panel_PValueCalculated.PerformLayout()
        CType(Me.DataGridView_PValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PValue.ResumeLayout(False)
        Me.Panel_PValue.PerformLayout()
        Me.Panel_PValueAdd.ResumeLayout(False)
        Me.Panel_PValueAdd.PerformLayout()
        Me.GroupBox_CValue.ResumeLayout(False)
        Me.GroupBox_CValue.PerformLayout()
        Me.Panel_CValue.ResumeLayout(False)
        Me.Panel_CValue.PerformLayout()
        Me.Panel_CValueForest.ResumeLayout(False)
        Me.Panel_CValueForest.PerformLayout()
        Me.Panel_CValueAgriculture.ResumeLayout(False)
        Me.Panel_CValueAgriculture.PerformLayout()
        Me.Panel_CValuePermPasture.ResumeLayout(False)
        Me.Panel_CValuePermPasture.PerformLayout()
        Me.Panel_CValueConstrMulch.ResumeLayout(False)
        Me.Panel_CValueConstrMulch.PerformLayout()
        Me.Panel_CValueMech.ResumeLayout(False)
        Me.Panel_CValueMech.PerformLayout()
        Me.GroupBox_RValue.ResumeLayout(False)
        Me.GroupBox_RValue.PerformLayout()
        Me.Panel_RValuePredef.ResumeLayout(False)
        Me.Panel_RValuePredef.PerformLayout()
        Me.Panel_RValueAB.ResumeLayout(False)
        Me.Panel_RValueAB.PerformLayout()
        Me.GroupBox_LSValue.ResumeLayout(False)
        Me.GroupBox_LSValue.PerformLayout()
        Me.Panel_LSValueCalculated.ResumeLayout(False)
        Me.Panel_LSValueCalculated.PerformLayout()
        CType(Me.NumericUpDown_SlopeLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SlopeSteepness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_LSValuePredef.ResumeLayout(False)
        Me.Panel_LSValuePredef.PerformLayout()
        Me.Panel_LSValueIrregSlope.ResumeLayout(False)
        Me.Panel_LSValueIrregSlope.PerformLayout()
        CType(Me.NumericUpDown_SlopeSteepness5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SlopeSteepness4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SlopeSteepness3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SlopeSteepness2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SlopeLength1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SlopeSteepness1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_KValue.ResumeLayout(False)
        Me.GroupBox_KValue.PerformLayout()
        Me.Panel_KValueCalculated.ResumeLayout(False)
        Me.Panel_KValueCalculated.PerformLayout()
        CType(Me.NumericUpDown_PctOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PctSand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PctSilt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_KValueCode.ResumeLayout(False)
        Me.Panel_KValueCode.PerformLayout()
        Me.Panel_KValue.ResumeLayout(False)
        Me.Panel_KValue.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView_Batch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
