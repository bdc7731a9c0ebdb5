' Saves the item master record shown on the form, and discards unsaved edits on revert. The save
' handler first normalises the inputs and runs validation checks in order; the shared misErrors
' counter makes sure only the first failure is reported. If the code is blank, it assigns the next
' item number, then checks that the item code and reference code are not already in use. Once the
' checks pass it renames rows from the old code, inserts a bare row if none exists, and updates
' every column on that row. It then writes each branch rate row from the grid and optionally saves
' and uploads the picture before resetting the form.
Imports System.Data
Imports MySql.Data.MySqlClient
Partial Public Class ICItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failed check, rejected database statement or error message from the rate loop ends the
    ''' handler with Exit Sub, so the form is reset only when the handler reaches its end.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        ' Apostrophes are removed from the item code before it is trimmed, so an entry of "A'B 1 "
        ' becomes "AB 1".
        itemcode.Text = Trim(Replace(itemcode.Text, "'", ""))
        ctrlcode.Text = ctrldesc.SelectedValue
        ' The brand and category codes are kept as numbers: Val turns a selected value such as "7"
        ' into 7.
        brandcode.Text = Val(branddesc.SelectedValue)
        catecode.Text = Val(catedesc.SelectedValue)
        refitemcode.Text = Trim(refitemcode.Text)
        hscode.Text = Trim(Replace(hscode.Text, "'", ""))
        ' A blank unit defaults to "PCS", and a pack size such as "", "0" or "abc" defaults to 1,
        ' before the unit check further down runs.
        If Len(Trim(pkngunit.Text)) <= 0 Then pkngunit.Text = "PCS"
        If Val(packsize.Text) <= 0 Then packsize.Text = 1
        ' Each check below runs only while misErrors is still zero, so the user sees a single
        ' warning per save attempt, always for the first failing field.
        misErrors = 0
        If misErrors <= 0 And Len(Trim(itemdesc.Text)) <= 0 Then
            MsgBox("Descripton not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors += 1
        End If
        If misErrors <= 0 And Len(Trim(ctrlcode.Text)) <= 0 Then
            MsgBox("Control must be selected!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors += 1
        End If
        If misErrors <= 0 And (Len(Trim(pkngunit.Text)) <= 0 Or Val(packsize.Text) <= 0) Then
            MsgBox("Invalid Unit of Item is defined!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors += 1
        End If
        If misErrors <= 0 And Len(Trim(hscode.Text)) <= 0 Then
            MsgBox("Invalid HS Code, it is mandatory, please select appropriate HS Code!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors += 1
        End If
        If misErrors <= 0 And Len(Trim(refitemcode.Text)) <= 0 Then
            MsgBox("Invalid Reference Item Code, please enter it properly", MsgBoxStyle.OkOnly, "WARNING")
            misErrors += 1
        End If
        ' After a failed validation, focus returns to the description field and nothing is written
        ' to the database.
        If misErrors > 0 Then
            itemdesc.Focus() : Exit Sub
        End If

        If misErrors <= 0 Then
            ' The rename check runs only when an existing item (one with a non-empty old code) has
            ' been given a different code. The count covers uncancelled rows only.
            If Trim(itemcode.Text) <> Trim(olditemcode.Text) And Len(Trim(olditemcode.Text)) > 0 Then
                mQuery = "select count(*) as cnt from icitems where itemcode='" & SqlText(Trim(itemcode.Text)) & "' and (iscancel is null or iscancel<=0) "
                Dim tbl As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
                ' An empty result or a NULL count is treated as no conflict; only a count of 1 or
                ' more blocks the rename.
                If tbl.Rows.Count <= 0 Then
                ElseIf IsDBNull(tbl.Rows(0).Item("cnt")) Then
                ElseIf Val(tbl.Rows(0).Item("cnt")) > 0 Then
                    MsgBox("Invalid New Item Code, it already exist", MsgBoxStyle.OkOnly, "WARNING")
                    misErrors += 1
                End If
            End If
        End If
        If misErrors > 0 Then
            itemdesc.Focus() : Exit Sub
        End If
        Dim tra As Boolean = True
        ' A blank code is replaced by one more than the highest itemnumber. No iscancel filter is
        ' applied, so cancelled rows count too. If the maximum is 41 the new code is "42"; on an
        ' empty table MAX returns NULL, itemnumber stays 0, and the code becomes "1".
        If Len(Trim(itemcode.Text)) <= 0 Then
            Dim itemnumber As Double = 0
            mQuery = "select max(ifnull(itemnumber,0)) as itemnumber from icitems "
            Dim tbl As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
            If tbl.Rows.Count <= 0 Then
            ElseIf IsDBNull(tbl.Rows(0).Item("itemnumber")) Then
            Else
                itemnumber = Val(tbl.Rows(0).Item("itemnumber"))
            End If
            itemnumber += 1
            ' Str puts a leading space in front of a positive number (" 42"), which Trim removes.
            itemcode.Text = Trim(Str(itemnumber))
        End If
        If misErrors > 0 Then
            itemdesc.Focus() : Exit Sub
        End If
        If misErrors <= 0 And Len(Trim(itemcode.Text)) <= 0 Then
            MsgBox("Invalid Item Code, please enter it properly", MsgBoxStyle.OkOnly, "WARNING")
            misErrors += 1
        End If

        If misErrors > 0 Then
            itemdesc.Focus() : Exit Sub
        End If
        If misErrors <= 0 Then
            ' Both uniqueness checks skip the item's own row by itemid and ignore cancelled rows.
            ' A new item has itemid 0, so every uncancelled row is checked.
            mQuery = "Select itemcode from icitems" & sYearTag & " where itemcode='" & SqlText(itemcode.Text) & "' and itemid<>" & Val(itemid.Text) & " and (iscancel is null or iscancel<=0) "
            Dim tbl As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
            If tbl.Rows.Count <= 0 Then
            ElseIf IsDBNull(tbl.Rows(0).Item("itemcode")) Then
            Else
                MsgBox("Item already exist for above Code, Please enter a new one!", MsgBoxStyle.OkOnly, "WARNING")
                misErrors += 1
            End If
            mQuery = "Select itemcode from icitems" & sYearTag & " where refitemcode='" & SqlText(refitemcode.Text) & "' and itemid<>" & Val(itemid.Text) & " and (iscancel is null or iscancel<=0) "
            Dim tbl2 As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
            If tbl2.Rows.Count <= 0 Then
            ElseIf IsDBNull(tbl2.Rows(0).Item("itemcode")) Then
            Else
                MsgBox("Reference Item Code already exist for another Code, Please enter a new one!", MsgBoxStyle.OkOnly, "WARNING")
                misErrors += 1
            End If
        End If
        If misErrors > 0 Then
            itemdesc.Focus() : Exit Sub
        End If
        If Trim(itemcode.Text) <> Trim(olditemcode.Text) And Len(Trim(olditemcode.Text)) > 0 Then
            ' The rows are renamed once every check has passed, and before the main update because
            ' that update and the branch rates look up the row by the new code.
            If Val(itemid.Text) <> 0 Then
                mQuery = "Update icitems" & sYearTag & " Set "
                mQuery = mQuery & "olditemcode='" & SqlText(Trim(olditemcode.Text)) & "',"
                mQuery = mQuery & "itemcode='" & SqlText(Trim(itemcode.Text)) & "' where itemcode='" & SqlText(Trim(olditemcode.Text)) & "' "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) > 0 Then MsgBox(mErrMessage & " - " & mQuery) : Exit Sub
                mQuery = "Update icitemrate" & sYearTag & " Set "
                mQuery = mQuery & "itemcode='" & SqlText(Trim(itemcode.Text)) & "' where itemcode='" & SqlText(Trim(olditemcode.Text)) & "' "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) > 0 Then MsgBox(mErrMessage & " - " & mQuery) : Exit Sub
            End If
        End If
        ' check_tranexist receives only a where fragment on itemcode. When no row matches, a
        ' skeleton row is inserted first, so that the full update that follows always has a row to
        ' target.
        mQuery = "itemcode='" & SqlText(Trim(itemcode.Text)) & "' "
        If check_tranexist(dsnCompType, dsnCompStr, "icitems", mQuery) Then
        Else
            mQuery = "Insert Into icitems" & sYearTag & ""
            mQuery = mQuery & "(itemcode,itemnumber,iscancel,cancuser,cancdttm,entruser,entrdttm) "
            ' itemnumber is stored as Val of the code, so "42" gives 42, "17B" gives 17 and "AB"
            ' gives 0. Only numeric codes therefore feed the next-number lookup.
            mQuery = mQuery & "values('" & SqlText(Trim(itemcode.Text)) & "'," & Val(itemcode.Text) & ","
            ' The entry time is written as text in the form "yyyy/MM/dd HH:mm", the same format
            ' the update uses for updtdttm.
            mQuery = mQuery & "0,'','','" & sUserId & "','" & Format(Now, "yyyy/MM/dd HH:mm") & "'"
            mQuery = mQuery & ")"
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                tra = False : MsgBox(mErrMessage & " - " & mQuery) : Exit Sub
            End If
        End If
        If tra Then
            mQuery = "Update icitems" & sYearTag & " Set "
            mQuery = mQuery & "olditemcode='" & SqlText(Trim(olditemcode.Text)) & "',"
            mQuery = mQuery & "itemdesc='" & SqlText(Trim(Replace(itemdesc.Text, "'", ""))) & "',"

            mQuery = mQuery & "ctrlcode='" & SqlText(ctrlcode.Text) & "',"
            mQuery = mQuery & "itemtypecode=" & Val(itemtypedesc.SelectedValue) & ","
            mQuery = mQuery & "itemtypedesc='" & SqlText(Trim(itemtypedesc.Text)) & "',"

            mQuery = mQuery & "brandcode=" & Val(branddesc.SelectedValue) & ","
            mQuery = mQuery & "branddesc='" & SqlText(Trim(branddesc.Text)) & "',"
            mQuery = mQuery & "catecode=" & Val(catedesc.SelectedValue) & ","
            mQuery = mQuery & "catedesc='" & SqlText(Trim(catedesc.Text)) & "',"
            mQuery = mQuery & "hscode='" & SqlText(Trim(hscode.Text)) & "',"
            mQuery = mQuery & "pkngunit='" & SqlText(Trim(pkngunit.Text)) & "',"
            ' The pack size is checked for 1 or more again here, so the stored value is at least 1
            ' even if the field changed after the earlier default.
            mQuery = mQuery & "packsize=" & IIf(Val(packsize.Text) <= 0, 1, Val(packsize.Text)) & ","
            mQuery = mQuery & "mtrspctn=" & Val(mtrspctn.Text) & ","
            mQuery = mQuery & "wtpunit=" & Val(mtrspctn.Text) & ","
            mQuery = mQuery & "unitwt=" & Val(unitwt.Text) & ","
            mQuery = mQuery & "unitwidth=" & Val(unitwidth.Text) & ","
            mQuery = mQuery & "unitlength=" & Val(unitlength.Text) & ","
            mQuery = mQuery & "minstock=" & Val(minstock.Text) & ","
            mQuery = mQuery & "maxstock=" & Val(maxstock.Text) & ","
            mQuery = mQuery & "reordlevel=" & Val(reordlevel.Text) & ","
            mQuery = mQuery & "propcostrate=" & Val(propcostrate.Text) & ","
            mQuery = mQuery & "refitemcode='" & SqlText(Trim(Replace(refitemcode.Text, "'", ""))) & "',"

            ' Inactive is stored as 1 or 0. When the box is cleared, the inactive user and time
            ' are blanked so that stale values do not stay on the row.
            mQuery = mQuery & "inactive=" & IIf(Inactive.Checked = True, "1", "0") & ","
            If Inactive.Checked = True Then
                mQuery = mQuery & "inactuser='" & SqlText(inactuser.Text) & "',inactdttm='" & SqlText(inactdttm.Text) & "',"
            Else
                mQuery = mQuery & "inactuser='',inactdttm='',"
            End If
            ' Saving always marks the row as not cancelled, which also brings back a row that had
            ' been cancelled earlier.
            mQuery = mQuery & "iscancel=0,cancuser='',cancdttm='',"

            mQuery = mQuery & "updtuser='" & sUserId & "',"
            mQuery = mQuery & "updtdttm='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
            ' The row is matched by the current code, which is the new code after a rename, or the
            ' generated code for a new item.
            mQuery = mQuery & "Where itemcode='" & SqlText(itemcode.Text) & "' "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                tra = False : MsgBox(mErrMessage & " - " & mQuery) : Exit Sub
            End If
        End If
        ' Each grid row is upserted in two steps: an insert guarded by NOT EXISTS creates the
        ' (itemcode, brancode) row only once, and the update then sets its currency, prices and
        ' tax. Empty (DBNull) cells are saved as "" or 0.
        For i = 0 To DataGridView2.Rows.Count - 1
            Dim prprice As Double = 0.0
            Dim whprice As Double = 0.0
            Dim brancurrency As String = ""
            Dim staxpct As Double = 0.0
            Dim brancode As Integer = 0
            ' brancode goes through Val, so a blank branch cell becomes branch 0.
            brancode = Val(DataGridView2.Rows(i).Cells("brancode").Value)
            If IsDBNull(DataGridView2.Rows(i).Cells("brancurrency").Value) Then
            Else
                brancurrency = Trim(DataGridView2.Rows(i).Cells("brancurrency").Value)
            End If
            If IsDBNull(DataGridView2.Rows(i).Cells("prprice").Value) Then
            Else
                prprice = Val(DataGridView2.Rows(i).Cells("prprice").Value)
            End If
            If IsDBNull(DataGridView2.Rows(i).Cells("whprice").Value) Then
            Else
                whprice = Val(DataGridView2.Rows(i).Cells("whprice").Value)
            End If
            If IsDBNull(DataGridView2.Rows(i).Cells("staxpct").Value) Then
            Else
                staxpct = Val(DataGridView2.Rows(i).Cells("staxpct").Value)
            End If
            mQuery = "insert into icitemrate(itemcode,brancode,iscancel) "
            mQuery = mQuery & "select '" & SqlText(Trim(itemcode.Text)) & "'," & brancode & ",0 where "
            mQuery = mQuery & "not exists(select 1 from icitemrate x where x.itemcode='" & SqlText(Trim(itemcode.Text)) & "' and x.brancode=" & brancode & ") "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                ' An error message here stops the loop, and grid rows after this one are not
                ' written.
                MsgBox(mErrMessage) : Exit Sub
            End If
            mQuery = "update icitemrate set brancurrency='" & SqlText(brancurrency) & "',prprice=" & prprice & ","
            mQuery = mQuery & "whprice=" & whprice & ",staxpct=" & staxpct & ",iscancel=0 where "
            mQuery = mQuery & "itemcode='" & SqlText(Trim(itemcode.Text)) & "' and brancode=" & brancode & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mErrMessage) : Exit Sub
            End If
        Next i
        ' The picture is handled only when mpictchanged is 1 or more, and only if the picture box
        ' holds an image.
        If mpictchanged >= 1 Then
            Dim fname As String
            Cursor = Cursors.WaitCursor
            fname = Trim(itemcode.Text)
            fname = Replace(fname, " ", "")
            fname = Replace(fname, "/", "")
            fname = Replace(fname, vbNewLine, "")
            ' The file name comes from the code with spaces, slashes and line breaks removed, so
            ' "AB 12/3" becomes "items_AB123.jpg".
            fname = "items_" & Trim(fname) & ".jpg"
            Cursor = Cursors.Default
            If itempict.Image Is Nothing Then
            Else
                ' The image is written as JPEG to the local documents folder first, and that local
                ' file is then the source for the upload.
                itempict.Image.Save(sStartupPath & "\documents\" & fname, System.Drawing.Imaging.ImageFormat.Jpeg)
                Try
                    sErrMessage = ""
                    ' UploadFile returns a message, and any non-empty text counts as an error.
                    ' Exceptions are caught and shown separately, so a failed upload does not stop
                    ' the form from resetting.
                    sErrMessage = UploadFile(sStartupPath & "\documents\" & fname, MFTP_HostName_items & "/" & fname, MFTP_UserName_items, MFTP_Password_items)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                If Len(Trim(sErrMessage)) > 0 Then MsgBox("Error in Picture Saving : " & sErrMessage)
            End If
            Cursor = Cursors.Default
        End If
        If tra = False Then Exit Sub
        ' Clearing the code and resetting the mode and record counters before the refresh and
        ' activate routines leaves the form with no item loaded.
        AddMode = 0 : CurRec = 0
        itemcode.Text = ""
        RefrForm() : ActiForm()
    End Sub
    ''' <summary>
    ''' Converts Nothing to "" and otherwise escapes the text with MySqlHelper.EscapeString for use
    ''' inside single-quoted SQL literals; for example, O'Neil becomes O\'Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
    ''' <summary>
    ''' Reverting writes nothing to the database; it applies the same reset that ends a successful
    ''' save.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = 0 : AddMode = 0
        itemcode.Text = ""
        RefrForm() : ActiForm()
    End Sub

End Class
