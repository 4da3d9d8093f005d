''' <summary>
''' Docks both banner kinds on a shown 700-wide form and checks that each holds exactly one picture
''' box, with an image, ending at the banner's right client edge.
''' </summary>
Public Class BannerTests
    <Fact>
    Public Sub BannersShowTheLogoAtTheRightEdge()
        Using f As New Form With {.Width = 700}, banner As New FormBanner With {.Dock = DockStyle.Top}, bannerB As New FormBannerB With {.Dock = DockStyle.Top}
            f.Controls.AddRange({banner, bannerB})
            f.Show()
            For Each b As UserControl In {banner, bannerB}
                Dim logo = b.Controls.OfType(Of PictureBox)().Single()
                Assert.NotNull(logo.Image)
                Assert.Equal(b.ClientSize.Width, logo.Right)
            Next
        End Using
    End Sub
End Class
