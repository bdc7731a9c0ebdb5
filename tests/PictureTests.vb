''' <summary>
''' Covers picking, pasting, uploading, showing, downloading and clearing an item picture, plus the
''' refusals and errors around it. Picked writes a 40 by 30 bitmap to the temp folder, and the tests
''' look for that width of 40 wherever the picture ends up: the picture box, the web server and the
''' downloaded file.
''' </summary>
Public Class PictureTests
    Inherits Kit

    Private Shared Function Picked() As String
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "icitems-pick.png")
        Using b As New Bitmap(40, 30)
            b.Save(file)
        End Using
        Return file
    End Function

    <Fact>
    Sub PickedPictureIsUploadedOnSaveShownFromTheWebDownloadedAndCleared()
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), "icitems-download.jpg")
        IO.File.Delete(saved)
        Item("P 1/2", "Pen", "R1")
        Open()
        View("P 1/2")
        F.cmdEdt.PerformClick()
        Answer(AddressOf F.PictPick.PerformClick, Picked(), "{ENTER}")
        Assert.Equal(40, F.itempict.Image.Width)
        ' The clipboard holds text rather than an image, so pasting leaves the picked picture in
        ' place.
        Clipboard.SetText("no picture")
        F.PictPaste.PerformClick()
        Assert.Equal(40, F.itempict.Image.Width)
        F.cmdSav.PerformClick()
        Using web As New Net.WebClient
            ' Item code "P 1/2" is stored as items_P12.jpg, with the space and slash left out of
            ' the file name.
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

    <Fact>
    Sub PickWantsACodeFirstAndAFailedUploadIsReportedAfterTheItemIsSaved()
        Item("1", "Pen", "R1")
        Open()
        F.cmdNew.PerformClick()
        Assert.Equal({"Invalid Item Code, please enter itemcode first!"}, Answer(AddressOf F.PictPick.PerformClick, DialogResult.OK))
        View("1")
        F.cmdEdt.PerformClick()
        Answer(AddressOf F.PictPick.PerformClick, Picked(), "{ENTER}")
        ' A wrong upload password makes the picture upload fail, yet the changed description is
        ' still saved.
        MFTP_Password_items = "wrong"
        F.itemdesc.Text = "Pen 2"
        Assert.StartsWith("Error in Picture Saving : ", Assert.Single(Answer(AddressOf F.cmdSav.PerformClick, DialogResult.OK)))
        Assert.Equal({"Pen 2"}, Rows("select itemdesc from icitems"))
    End Sub
End Class
