Public Class HelpTests
    <Fact>
    Public Sub AboutButtonOpensFormAbout()
        Using f = LoadMainForm()
            f.TabControl_Main.SelectedTab = f.TabPage3
            Dim about = Soil_Erosion_Calc_1.My.MyProject.Forms.Form_About
            Dim shownText As String = ""
            AddHandler about.Shown, Sub()
                                        shownText = about.Text & " " & about.Label_Version.Text
                                        about.Button_OK.PerformClick()
                                    End Sub
            f.Button_About.PerformClick()
            Assert.Equal("About Soil Erosion Calculator Version 1.0", shownText)
            Assert.False(about.Visible)
        End Using
    End Sub
End Class
