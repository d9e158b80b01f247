''' <summary>
''' Tests licence activation in two ways. One test uses the main form's product-key tab: it edits
''' the key, gets a refused update and cancels, and the saved key must stay empty with the
''' evaluation status unchanged. The other calls CheckLicense directly, which must return "Invalid
''' License" for a short key, a key with a different first segment and an activation code that does
''' not match.
''' </summary>
Public Class ActivationTests
    <Fact>
    Public Sub InvalidKeyIsRefusedAndCancelRestoresTheSavedValues()
        Using f = LoadMainForm()
            f.TabControl_Main.SelectedTab = f.TabPage4
            f.Button_EditPK.PerformClick()
            Assert.False(f.TextBox_ProductKey.ReadOnly)
            f.TextBox_ProductKey.Text = "ABCDESC1-0000-0000-0000-0000000000"
            f.TextBox_ActivationCode.Text = "0123456789ABCDEF0123"
            Assert.Equal("Invalid product key or activation code!", MessageFrom(Sub() f.Button_UpdatePK.PerformClick()))
            Assert.Equal("", Soil_Erosion_Calc_1.My.MySettings.Default.ProductKey)
            Assert.Equal("Evaluation copy. Days left: 15", f.Label_LicenseStatus.Text)
            f.Button_CancelPK.PerformClick()
            Assert.Equal("", f.TextBox_ProductKey.Text)
            Assert.True(f.TextBox_ProductKey.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesMalformedKeys()
        Dim activation As New ClassActivation
        Dim valid As Boolean = True
        ' valid starts True, so the later assertion shows that CheckLicense clears it through its
        ' by-reference argument.
        Assert.Equal("Invalid License", activation.CheckLicense("SHORT", "", valid))
        Assert.False(valid)
        Assert.Equal("Invalid License", activation.CheckLicense("ABCDEXYZ-0000-0000-0000-0000000000", "", valid))
        Assert.Equal("Invalid License", activation.CheckLicense("ABCDESC1-0000-0000-0000-0000000000", "NOT THE HASH", valid))
        Assert.False(valid)
    End Sub
End Class
