Imports System.Reflection
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from the settings as Sub Main reads them and empty item tables; Open shows the
''' form so that its Load runs. Dispose closes it.
''' </summary>
Public MustInherit Class Kit
    Implements IDisposable
    Protected F As ICItems

    Sub New()
        ' Mono's WinForms context keeps the context it was first loaded under and puts it back after each
        ' Application.Run. Loaded inside a test, that is xunit's context of the test, which then counts the
        ' picture downloads and may wait on them for ever; so load it here, before the test runs.
        WindowsFormsSynchronizationContext.AutoInstall = True
        LoadSettings()
        For Each t In {"icitems", "icitemrate", "ictran"}
            Sql("delete from " & t)
        Next
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        If F IsNot Nothing Then F.Dispose()
    End Sub

    Protected Sub Open()
        F = New ICItems
        F.Show()
        Pump()
    End Sub

    ''' <summary>Runs the message loop a moment, as Application.Run does: keys, focus, pictures.</summary>
    Protected Shared Sub Pump()
        Dim loopDone As New ApplicationContext
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub() loopDone.ExitThread()
            t.Start()
            Application.Run(loopDone)
        End Using
    End Sub

    Protected Shared Sub Sql(q As String)
        Assert.Equal("", exec_sql(dsnCompType, dsnCompStr, q))
    End Sub

    ''' <summary>The rows of a query, each as its values joined by spaces.</summary>
    Protected Shared Function Rows(q As String) As String()
        Return (From r As DataRow In getdata(dsnCompType, dsnCompStr, q).Rows Select String.Join(" ", r.ItemArray)).ToArray
    End Function

    ''' <summary>An uncancelled item of control FG, brand Acme, HS code 8471.30, itemnumber = its code.</summary>
    Protected Shared Sub Item(code As String, desc As String, Optional ref As String = "", Optional more As String = "")
        Sql("insert into icitems(itemcode,itemnumber,itemdesc,refitemcode,ctrlcode,brandcode,hscode,pkngunit,packsize,iscancel) values('" &
            code & "'," & Val(code) & ",'" & desc & "','" & ref & "','FG',1,'8471.30','PCS',1,0)")
        If more <> "" Then Sql("update icitems set " & more & " where itemcode='" & code & "'")
    End Sub

    ''' <summary>Shows an item as a double-click on its row in the find grid does.</summary>
    Protected Sub View(code As String)
        F.finditem.Text = code
        Dim row = F.GridFind.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = code)
        F.GridFind.GetType.GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.GridFind, {New DataGridViewCellEventArgs(0, row.Index)})
    End Sub

    ''' <summary>
    ''' Runs act while a timer answers the modal windows it opens, one reply a tick: a DialogResult
    ''' closes a message box with that answer, a string is typed into the active window as keys
    ''' (SendKeys). A window with no reply left is cancelled and listed. Returns the texts of the
    ''' message boxes.
    ''' </summary>
    Protected Shared Function Answer(act As Action, ParamArray replies() As Object) As List(Of String)
        Dim seen As New List(Of String), n As Integer = 0
        Using t As New Timer With {.Interval = 250}
            AddHandler t.Tick,
                Sub()
                    Dim box = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal And x.Visible)
                    If box Is Nothing Then Return
                    If Form.ActiveForm IsNot box Then
                        box.Activate()
                        Return
                    End If
                    Dim text = box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then seen.Add(text.GetValue(box))
                    Dim reply As Object = DialogResult.Cancel
                    If n < replies.Length Then reply = replies(n) Else seen.Add("unanswered: " & box.Text)
                    n += 1
                    If TypeOf reply Is String Then SendKeys.Send(reply) Else box.DialogResult = reply
                End Sub
            t.Start()
            act()
            Pump()
        End Using
        Return seen
    End Function
End Class
