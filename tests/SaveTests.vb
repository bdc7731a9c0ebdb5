''' <summary>
''' Exercises saving from the item form: numbering a new item, renaming an existing one, the
''' warnings that refuse a save, and revert. Each test seeds items and rate rows, drives the form's
''' buttons, then queries the tables to check what was written.
''' </summary>
Public Class SaveTests
    Inherits Kit

    <Fact>
    Sub NewItemWithBlankCodeGetsTheNextNumberAndARateRowPerBranch()
        Item("41", "Pen", "R41")
        ' Item 41 has a branch 1 rate, yet the new item gets price 0 there, so the viewed item's
        ' rates are not carried over.
        Sql("insert into icitemrate values('41',1,'USD',9,9,5,0)")
        Open()
        View("41")
        F.cmdNew.PerformClick()
        F.itemdesc.Text = "Ruler"
        F.refitemcode.Text = "R42"
        F.hscode.Text = "4820.10"
        F.branddesc.SelectedIndex = 1
        ' Grid row 1 is the second branch, which is why only branch 2 gets price 7.
        F.DataGridView2.Rows(1).Cells("prprice").Value = 7
        F.cmdSav.PerformClick()
        ' With the code left blank the item is numbered 42, one past the seeded 41; FG is the
        ' control code it gets without a choice, and brand list index 1 is brand 2, Globex.
        Assert.Equal({"42 Ruler FG 2 Globex 4820.10 admin"}, Rows("select itemnumber,itemdesc,ctrlcode,brandcode,branddesc,hscode,entruser from icitems where itemcode='42'"))
        Assert.Equal({"1 0", "2 7"}, Rows("select brancode,prprice from icitemrate where itemcode='42' order by brancode"))
        ' After saving, the form is cleared and ready for another new item.
        Assert.Equal("", F.itemcode.Text)
        Assert.True(F.cmdNew.Enabled)
    End Sub

    <Fact>
    Sub NewCodeRenamesTheItemMovesItsRatesAndKeepsTheOldCode()
        Item("A1", "Pen", "R1")
        Sql("insert into icitemrate values('A1',1,'USD',2.5,2,5,0)")
        Open()
        View("A1")
        F.cmdEdt.PerformClick()
        F.itemcode.Text = "B1"
        F.cmdSav.PerformClick()
        Assert.Equal({"B1 A1 Pen"}, Rows("select itemcode,olditemcode,itemdesc from icitems"))
        ' Branch 1's rate moves to B1 and branch 2 gets a zero-price row, giving one rate row per
        ' branch.
        Assert.Equal({"B1 1 2.5", "B1 2 0"}, Rows("select itemcode,brancode,prprice from icitemrate order by brancode"))
    End Sub

    <Fact>
    Sub SaveIsRefusedWithItsWarning()
        Item("1", "Pen", "R1")
        Item("2", "Ink", "R2")
        Open()
        ' A new code with a taken reference code renames nothing; a new item with it is not added.
        View("1")
        F.cmdEdt.PerformClick()
        F.itemcode.Text = "3"
        F.refitemcode.Text = "R2"
        Assert.Equal({"Reference Item Code already exist for another Code, Please enter a new one!"}, Answer(AddressOf F.cmdSav.PerformClick, DialogResult.OK))
        F.cmdRev.PerformClick()
        F.cmdNew.PerformClick()
        F.itemdesc.Text = "Ink"
        F.hscode.Text = "4820.10"
        F.refitemcode.Text = "R2"
        Assert.Equal({"Reference Item Code already exist for another Code, Please enter a new one!"}, Answer(AddressOf F.cmdSav.PerformClick, DialogResult.OK))
        ' Each case starts again from item 1 in edit mode, so only one field is wrong at a time;
        ' the keys are the exact warning texts.
        Dim cases As New Dictionary(Of String, Action) From {
            {"Descripton not properly entered!", Sub() F.itemdesc.Text = " "},
            {"Invalid HS Code, it is mandatory, please select appropriate HS Code!", Sub() F.hscode.Text = ""},
            {"Invalid Reference Item Code, please enter it properly", Sub() F.refitemcode.Text = ""},
            {"Invalid New Item Code, it already exist", Sub() F.itemcode.Text = "2"},
            {"Reference Item Code already exist for another Code, Please enter a new one!", Sub() F.refitemcode.Text = "R2"},
            {"Control must be selected!", Sub() F.ctrldesc.SelectedIndex = -1}}
        For Each c In cases
            View("1")
            F.cmdEdt.PerformClick()
            c.Value.Invoke()
            Assert.Equal({c.Key}, Answer(AddressOf F.cmdSav.PerformClick, DialogResult.OK))
            Assert.True(F.cmdSav.Enabled)
        Next
        ' No refused save wrote anything: neither item has an updating user and no third item
        ' exists.
        Assert.Equal({"1 Pen R1", "2 Ink R2"}, Rows("select itemcode,itemdesc,refitemcode from icitems where updtuser is null order by 1"))
        Assert.Equal({"2"}, Rows("select count(*) from icitems"))
    End Sub

    <Fact>
    Sub RevertDropsTheEdit()
        Item("1", "Pen", "R1")
        Open()
        View("1")
        F.cmdEdt.PerformClick()
        F.itemdesc.Text = "Changed"
        F.cmdRev.PerformClick()
        Assert.Equal({"", "False", "True"}, {F.itemdesc.Text, F.cmdSav.Enabled.ToString, F.cmdNew.Enabled.ToString})
        Assert.Equal({"Pen"}, Rows("select itemdesc from icitems"))
    End Sub
End Class
