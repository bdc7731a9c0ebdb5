''' <summary>
''' Checks two editing behaviours on the live form: picking an HS code through help by button and by
''' F2, and Enter moving focus to the next field.
''' </summary>
Public Class EditTests
    Inherits Kit

    <Fact>
    Sub HsCodeHelpPutsTheChosenCodeAndEscKeepsTheOldOne()
        Item("1", "Pen", "R1")
        Open()
        View("1")
        F.cmdEdt.PerformClick()
        Assert.Empty(Answer(AddressOf F.h_hscode.PerformClick, "7318", "{ENTER}"))
        Assert.Equal("7318.15", F.hscode.Text)
        F.hscode.Focus()
        ' Esc in the help list returns the current value, so the field keeps 7318.15.
        Answer(Sub() SendKeys.Send("{F2}"), "{ESC}")
        Assert.Equal("7318.15", F.hscode.Text)
        F.cmdSav.PerformClick()
        Assert.Equal({"7318.15"}, Rows("select hscode from icitems"))
    End Sub

    <Fact>
    Sub EnterMovesToTheNextField()
        Open()
        F.cmdNew.PerformClick()
        Assert.Same(F.itemcode, F.ActiveControl)
        SendKeys.Send("{ENTER}")
        Pump()
        Assert.Same(F.itemdesc, F.ActiveControl)
    End Sub
End Class
