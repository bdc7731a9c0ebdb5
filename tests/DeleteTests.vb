''' <summary>
''' Drives the delete button: an uncancelled ictran row for the item gets a refusal, No at the
''' confirmation leaves the item alone, and Yes flags the item and its rates cancelled and records
''' the user.
''' </summary>
Public Class DeleteTests
    Inherits Kit

    <Fact>
    Sub DeleteIsRefusedWhileInUseElseAsksThenFlagsTheItemAndItsRatesCancelled()
        Item("1", "Pen", "R1")
        Sql("insert into icitemrate values('1',1,'USD',2.5,2,5,0)")
        Sql("insert into ictran values('1',0)")
        Open()
        View("1")
        Assert.Equal({"Item is in used, cannot be deleted!"}, Answer(AddressOf F.cmdDel.PerformClick, DialogResult.OK))
        ' Cancelling the transaction row lets the next click get past the in-use refusal.
        Sql("update ictran set iscancel=1")
        Assert.Equal({"Are You Sure, Delete this Item ?"}, Answer(AddressOf F.cmdDel.PerformClick, DialogResult.No))
        Assert.Equal({"0"}, Rows("select iscancel from icitems"))
        Assert.Equal({"Are You Sure, Delete this Item ?", "Code deleted Seccessfully!"}, Answer(AddressOf F.cmdDel.PerformClick, DialogResult.Yes, DialogResult.OK))
        Assert.Equal({"1 admin"}, Rows("select iscancel,cancuser from icitems"))
        Assert.Equal({"1"}, Rows("select iscancel from icitemrate"))
        ' A failed update of the rates is reported, not called a success.
        Item("2", "Ink", "R2")
        View("2")
        Sql("create table if not exists ictran2025 like ictran")
        ' Kit's constructor reloads the settings, so this year tag lasts only for this test.
        sYearTag = "2025"
        Dim said = Answer(AddressOf F.cmdDel.PerformClick, DialogResult.Yes, DialogResult.OK)
        Sql("drop table ictran2025")
        Assert.Equal("Are You Sure, Delete this Item ?", said(0))
        ' Assert.Single checks that no success message follows the failure text.
        Assert.StartsWith("Cancellation Failed ...... ", Assert.Single(said.Skip(1)))
    End Sub
End Class
