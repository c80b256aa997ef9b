Public Class StartTests
    Inherits Bildschirmtest

    <Fact>
    Public Sub Info_zeigt_Version_und_Stand_und_fuehrt_zum_Menue()
        Dim f As frmInfo = Zeigen(New frmInfo())

        Assert.Equal("1.01", f.txtVersion.Text)
        Assert.Equal("07.02.07 / XX", f.txtStand.Text)
        Assert.NotNull(f.picICS.Image)
        Taste(f.btnMenu, Keys.Escape)
        Assert.Equal(intFrmMEGC, intFensterG)
        Assert.Empty(Meldungen)
    End Sub
End Class
