Imports System.IO

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose run around every test.
''' </summary>
Public Class BatchTests
    Implements IDisposable

    ' Form_Upload reaches the main form through its default instance, so these tests use it too.
    Private ReadOnly main As Form_Main

    ''' <summary>
    ''' Clears the saved InstDate before the default main form is created, so every test starts from
    ''' the same setting.
    ''' </summary>
    Public Sub New()
        Soil_Erosion_Calc_1.My.MySettings.Default.InstDate = ""
        main = Soil_Erosion_Calc_1.My.MyProject.Forms.Form_Main
        main.Show()
        main.TabControl_Main.SelectedTab = main.TabPage2
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Assigning Nothing to a My.Forms default instance disposes it, so the next constructor
        ' creates a new form.
        Soil_Erosion_Calc_1.My.MyProject.Forms.Form_Main = Nothing
    End Sub

    Private Shared Function TempFile(text As String) As String
        Dim name = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        File.WriteAllText(name, text)
        Return name
    End Function

    Private Function Upload(fileName As String) As Form_Upload
        main.Button_UploadFile.Enabled = True
        Dim form = Soil_Erosion_Calc_1.My.MyProject.Forms.Form_Upload
        form.Show()
        form.TextBox_FileName.Text = fileName
        form.Button_Upload.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub SimpleFormatUploadCalculateAndSave()
        main.ComboBox_FileFormat.SelectedValue = "SFT5"
        ' Lines starting with "#" are skipped, which leaves S1 to S3 as the three rows counted
        ' next.
        Upload(TempFile("# SiteID,R,K,LS,C,P" & vbLf & "S1,1000,0.03,1.2,0.1,1" & vbLf &
                        "S2,1000,0.04,1.2,0.25,0.5" & vbLf & "#S9,1,1,1,1,1" & vbLf & "S3,1200,0.05,2,0.3,0.6" & vbLf))
        Assert.Equal(3, main.DataGridView_Batch.Rows.Count)
        main.Button_CalcBatch.PerformClick()
        Assert.True(main.Button_SaveBatchToCSV.Enabled)
        Dim saved = TempFile("")
        ' An empty return string means the save succeeded.
        Assert.Equal("", main.batch.SaveBatchToFile(saved, main.ComboBox_FileFormat.SelectedValue))
        ' Soil loss is R·K·LS·C·P, for example S3 gives 1200×0.05×2×0.3×0.6 = 21.6, classed "3
        ' Moderate". The header is written back as "#SiteID" with the two result columns added.
        Assert.Equal({"#SiteID,R,K,LS,C,P,Potential Soil Loss (Tonne/Hectare/Year),Soil Erosion Class",
                      "S1,1000,0.03,1.2,0.1,1,3.6,1 Very Low",
                      "S2,1000,0.04,1.2,0.25,0.5,6,2 Low",
                      "S3,1200,0.05,2,0.3,0.6,21.6,3 Moderate"}, File.ReadAllLines(saved))
    End Sub

    <Fact>
    Public Sub CalculatedKLSFormatStopsAtTheRowOutOfRange()
        main.ComboBox_FileFormat.SelectedValue = "KLS1"
        ' Only K3 has 60 and 50 in its third and fourth fields, which sum to 110, so the
        ' calculation fails on that row.
        Upload(TempFile("K1,1000,40,30,2,2,3,20,5.5,1,0.25,0.5" & vbLf & "K2,1200,30,40,3,3,4,50,8,2,0.2,1" & vbLf &
                        "K3,1000,60,50,2,2,3,20,5.5,1,0.25,0.5" & vbLf & "K4,1000,40,30,2,2,3,20,5.5,1,0.25,0.5" & vbLf))
        Assert.Equal("Incorrect percent of silt and sand values! Total is greater than 100!",
                     MessageFrom(Sub() main.Button_CalcBatch.PerformClick()))
        Dim rows = main.batch.dtblBatch.Rows
        ' K and LS are computed from each row and then multiplied with the first and last two
        ' fields, for example 1000×0.024×0.592×0.25×0.5 = 1.776.
        Assert.Equal({0.024, 0.592, 1.776}, {rows(0)("K"), rows(0)("LS"), rows(0)("A")})
        Assert.Equal({0.023, 1.5, 8.28}, {rows(1)("K"), rows(1)("LS"), rows(1)("A")})
        Assert.Equal("2 Low", rows(1)("SEC"))
        ' K4 has the same values as K1 but stays empty, so rows after the failing one are not
        ' calculated.
        Assert.Equal(DBNull.Value, rows(3)("A"))
        Assert.False(main.Button_SaveBatchToCSV.Enabled)
    End Sub

    <Fact>
    Public Sub UploadOfBlankOrMissingFile()
        main.ComboBox_FileFormat.SelectedValue = "SFT5"
        ' A blank file name leaves the upload form open.
        Dim form = Upload("  ")
        Assert.True(form.Visible)
        form.TextBox_FileName.Text = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        ' The upload form shows the text of the file-not-found error and stays open for another
        ' try.
        Assert.StartsWith("Could not find file", MessageFrom(Sub() form.Button_Upload.PerformClick()))
        Assert.True(form.Visible)
        form.Close()
    End Sub
End Class
