''' <summary>
''' Checks the item form's opening state, its search filters, CSV export and its three ways to
''' close. Each test seeds items before opening the form, so the grid and drop-down lists reflect
''' the seeded rows. Searches are driven by setting filter boxes, and the grid is read back through
''' Listed as comma-joined item codes.
''' </summary>
Public Class OpenAndFindTests
    Inherits Kit

    ''' <summary>
    ''' Joins the first cell of each grid row with commas in grid order, so a result like "1,2" is
    ''' checked in one assertion.
    ''' </summary>
    Private Function Listed() As String
        Return String.Join(",", From r As DataGridViewRow In F.GridFind.Rows Select r.Cells(0).Value)
    End Function

    <Fact>
    Sub OpenShowsTitleListsAndFiftyItemsOfTheControl()
        For i = 1 To 55
            Item(CStr(i), "Item " & i)
        Next
        ' Item 56 has control code RM; the count of 55 after Find Now shows it is left out.
        Item("56", "Raw", more:="ctrlcode='RM'")
        Open()
        Assert.StartsWith("Items @ Demo Company (admin) Ver. ", F.Text)
        Assert.Equal({2, 2, 2, 2, 3}, {F.ctrldesc.Items.Count, F.branddesc.Items.Count, F.catedesc.Items.Count, F.itemtypedesc.Items.Count, F.pkngunit.Items.Count})
        ' Opening lists at most 50 rows; Find Now then lists all 55 eligible items.
        Assert.Equal(50, F.GridFind.Rows.Count)
        F.Find_Now.PerformClick()
        Assert.Equal(55, F.GridFind.Rows.Count)
    End Sub

    <Fact>
    Sub SearchByDescriptionAliasCodeBrandAndReferenceNeverListsCancelled()
        Item("1", "Blue pen", "P-1", "aliasname2='Biro'")
        Item("2", "Laptop", "LP-9", "brandcode=2")
        Item("3", "Blue ink", "I-3", "iscancel=1")
        Open()
        ' Item 3 is cancelled, so even the unfiltered list holds only 1 and 2.
        Assert.Equal("1,2", Listed())
        F.FindStr.Text = "blue"
        Assert.Equal("1", Listed())
        F.FindStr.Text = "biro"
        Assert.Equal("1", Listed())
        F.FindStr.Text = ""
        F.finditem.Text = "2"
        Assert.Equal("2", Listed())
        F.finditem.Text = ""
        F.findbrand.Text = "glob"
        Assert.Equal("2", Listed())
        F.findbrand.Text = ""
        F.findrefitemcode.Text = "P-"
        ' The reference filter matches anywhere in the code: "P-" is in both P-1 and LP-9, while
        ' "LP" is only in LP-9.
        Assert.Equal("1,2", Listed())
        F.findrefitemcode.Text = "LP"
        Assert.Equal("2", Listed())
    End Sub

    <Fact>
    Sub ExportWritesTheGridRowsOrWarnsWhenThereAreNone()
        Item("1", "Pen ""fine""", "R1")
        Item("2", "Laptop", "R2", "brandcode=2")
        Open()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "icitems-export.csv")
        IO.File.Delete(file)
        Assert.Empty(Answer(AddressOf F.ExportToolStripMenuItem.PerformClick, file, "{ENTER}"))
        ' Every field is quoted and inner quotes are doubled, so Pen "fine" is written as "Pen
        ' ""fine""".
        Assert.Equal({"""itemcode"",""RefItemCode"",""itemdesc"",""branddesc""", """1"",""R1"",""Pen """"fine"""""",""Acme""", """2"",""R2"",""Laptop"",""Globex"""}, IO.File.ReadAllLines(file))
        IO.File.Delete(file)
        F.FindStr.Text = "nothing like this"
        ' With the filter matching nothing, the export only warns and writes no file.
        Assert.Equal({"No Data Exist to Export!"}, Answer(AddressOf F.ExportToolStripMenuItem.PerformClick, DialogResult.OK))
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Sub ExitButtonAndBothExitMenusCloseTheForm()
        For Each click As Action(Of ICItems) In {Sub(x As ICItems) x.cmdExt.PerformClick(), Sub(x As ICItems) x.ExitToolStripMenuItem.PerformClick(), Sub(x As ICItems) x.ExitToolStripMenuItem2.PerformClick()}
            Open()
            click(F)
            Assert.False(F.Visible)
        Next
    End Sub
End Class
