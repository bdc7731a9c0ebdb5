Public Class PictureTests
    Inherits Kit

    <Fact>
    Sub PickedPictureIsUploadedOnSaveShownFromTheWebDownloadedAndCleared()
        Dim dir = IO.Path.GetTempPath()
        Dim picked = IO.Path.Combine(dir, "icitems-pick.png"), saved = IO.Path.Combine(dir, "icitems-download.jpg")
        Using b As New Bitmap(40, 30)
            b.Save(picked)
        End Using
        IO.File.Delete(saved)
        Item("P 1/2", "Pen", "R1")
        Open()
        View("P 1/2")
        F.cmdEdt.PerformClick()
        Answer(AddressOf F.PictPick.PerformClick, picked, "{ENTER}")
        Assert.Equal(40, F.itempict.Image.Width)
        Clipboard.SetText("no picture")
        F.PictPaste.PerformClick()
        Assert.Equal(40, F.itempict.Image.Width)
        F.cmdSav.PerformClick()
        Using web As New Net.WebClient
            Assert.Equal(40, Image.FromStream(New IO.MemoryStream(web.DownloadData(MWeb_URL_Items & "items_P12.jpg"))).Width)
        End Using
        View("P 1/2")
        Pump()
        Assert.Equal(40, F.itempict.Image.Width)
        Answer(AddressOf F.PictDownload.PerformClick, saved, "{ENTER}", DialogResult.Yes)
        Assert.Equal(40, Image.FromFile(saved).Width)
        F.cmdEdt.PerformClick()
        F.PictClear.PerformClick()
        Assert.Null(F.itempict.Image)
    End Sub
End Class
