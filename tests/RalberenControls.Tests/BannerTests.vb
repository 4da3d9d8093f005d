Public Class BannerTests
    <Fact>
    Public Sub FormBannerShowsTheLogo()
        Using banner As New FormBanner()
            Assert.NotNull(banner.Controls.OfType(Of PictureBox)().Single().Image)
        End Using
    End Sub
End Class
