''' <summary>
''' Checks the trial state at start-up. With no install value, the form shows a fresh fifteen-day
''' evaluation with Go enabled and its combo boxes filled. With an install value counted from a
''' fixed reference to sixteen days ago, the form shows the expired state and disables Go, text
''' saving and the file format choice.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FreshInstallStartsTheFifteenDayTrial()
        Using f = LoadMainForm()
            Assert.Equal("Evaluation copy. Days left: 15", f.Label_LicenseStatus.Text)
            Assert.True(f.Button_Go.Enabled)
            Assert.Equal(3, f.ComboBox_FileFormat.Items.Count)
            Assert.Equal(15, f.ComboBox_FieldCrop.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TrialExpiresAfterFifteenDays()
        Dim installed = (Date.Today.AddDays(-16) - New DateTime(1969, 6, 16)).TotalSeconds
        Using f = LoadMainForm(installed.ToString)
            Assert.Equal("Evaluation period has expired", f.Label_LicenseStatus.Text)
            Assert.False(f.Button_Go.Enabled)
            Assert.False(f.Button_SaveTxt.Enabled)
            Assert.False(f.ComboBox_FileFormat.Enabled)
        End Using
    End Sub
End Class
