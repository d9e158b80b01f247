Imports System.IO

Public Class HelpTests
    <Fact>
    Public Sub HelpPageIsAnMhtmlPageInTheOutputFolder()
        ' Form_Main.InitHelpPage navigates to this path; Mono has no browser engine to report it back.
        Dim page = File.ReadAllText(Environment.CurrentDirectory + "/Help/SECalcHelp.mht")
        ' Captures the MIME boundary from the multipart/related header; an empty capture means the
        ' header is absent.
        Dim boundary = Text.RegularExpressions.Regex.Match(page, "Content-Type: multipart/related; boundary=""([^""]+)""").Groups(1).Value
        Assert.NotEqual("", boundary)
        ' Splitting on "--" plus the boundary gives the preamble, one text/html part and a tail.
        ' The tail starts with "--" because the closing delimiter is the boundary followed by
        ' "--".
        Dim parts = page.Split({"--" & boundary}, StringSplitOptions.None)
        Assert.Equal(3, parts.Length)
        Assert.Contains("Content-Type: text/html", parts(1))
        Assert.Contains("</html>", parts(1))
        Assert.StartsWith("--", parts(2))
    End Sub

    <Fact>
    Public Sub AboutButtonOpensFormAbout()
        Using f = LoadMainForm()
            f.TabControl_Main.SelectedTab = f.TabPage3
            Dim about = Soil_Erosion_Calc_1.My.MyProject.Forms.Form_About
            Dim shownText As String = ""
            ' The handler records the title and version text, then presses OK, so the dialog
            ' closes by itself and the test can check afterwards that it is hidden.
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
