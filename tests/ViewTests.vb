''' <summary>
''' Checks what viewing an item fills in, which buttons the access string allows, loading by code
''' when leaving the code box, and the inactive stamp. Each test seeds items and opens the form,
''' then shows an item before reading its fields and buttons.
''' </summary>
Public Class ViewTests
    Inherits Kit

    <Fact>
    Sub DoubleClickShowsTheItemAndItsBranchPrices()
        Item("1", "Blue pen", "R1", "catecode=2,itemtypecode=1,packsize=10,unitwt=0.5,hscode='4820.10'")
        Sql("insert into icitemrate values('1',1,'USD',2.5,2,5,0)")
        Open()
        View("1")
        Assert.Equal({"1", "Blue pen", "Acme", "Stationery", "Stock Item", "10", "0.5", "4820.10", "R1"},
                     {F.olditemcode.Text, F.itemdesc.Text, F.branddesc.Text, F.catedesc.Text, F.itemtypedesc.Text, F.packsize.Text, F.unitwt.Text, F.hscode.Text, F.refitemcode.Text})
        Dim prices = From r As DataGridViewRow In F.DataGridView2.Rows Select String.Join(" ", From c As DataGridViewCell In r.Cells Select c.Value)
        ' Branch 2 has no rate row, yet it is listed with zero prices, so the grid shows one row
        ' per branch.
        Assert.Equal({"1 Head Office USD 2.5 2 5", "2 City Branch EUR 0 0 0"}, prices)
    End Sub

    <Fact>
    Sub AccessStringEnablesNewEditAndDeleteEditAndDeleteOnlyWithAnItem()
        Item("1", "Pen", "R1")
        Open()
        Assert.Equal({True, False, False}, {F.cmdNew.Enabled, F.cmdEdt.Enabled, F.cmdDel.Enabled})
        View("1")
        Assert.Equal({True, True, True}, {F.cmdNew.Enabled, F.cmdEdt.Enabled, F.cmdDel.Enabled})
        F.Dispose()
        ' With access string 0001, all three buttons stay off even with an item shown.
        sAccess = "0001"
        Open()
        View("1")
        Assert.Equal({False, False, False}, {F.cmdNew.Enabled, F.cmdEdt.Enabled, F.cmdDel.Enabled})
    End Sub

    <Fact>
    Sub LeavingTheCodeBoxInEditModeOnAnExistingCodeLoadsThatItem()
        Item("7", "Stapler", "R7")
        Open()
        F.cmdNew.PerformClick()
        F.itemcode.Text = "7"
        ' Moving focus off the code box while it holds existing code 7 loads that item's fields.
        F.itemdesc.Focus()
        Pump()
        Assert.Equal({"Stapler", "R7", "7"}, {F.itemdesc.Text, F.refitemcode.Text, F.olditemcode.Text})
        ' Code 8 has no item, so leaving the box keeps the fields from item 7.
        F.itemcode.Text = "8"
        F.itemcode.Focus()
        F.itemdesc.Focus()
        Pump()
        Assert.Equal("Stapler", F.itemdesc.Text)
    End Sub

    <Fact>
    Sub InactiveIsStampedOnlyInEditModeAndSaveKeepsTheStamp()
        Item("1", "Pen", "R1", "inactive=1,inactuser='bob',inactdttm='x'")
        Item("2", "Ink", "R2")
        Open()
        View("1")
        Assert.Equal({"True", "bob", "x"}, {F.Inactive.Checked.ToString, F.inactuser.Text, F.inactdttm.Text})
        View("2")
        F.cmdEdt.PerformClick()
        ' Checking Inactive in edit mode stamps the current user and a time, which the save then
        ' stores.
        F.Inactive.Checked = True
        Assert.Equal("admin", F.inactuser.Text)
        Dim stamp = F.inactdttm.Text
        Assert.NotEqual("", stamp)
        F.cmdSav.PerformClick()
        Assert.Equal({"1 admin " & stamp}, Rows("select inactive,inactuser,inactdttm from icitems where itemcode='2'"))
    End Sub
End Class
