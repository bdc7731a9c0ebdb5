' Event handlers for the item master form. They load one item into the controls, search items into
' a grid, cancel an item, manage its picture, and export the search grid to CSV. Retr_Item first
' fills the code boxes from the item row and then uses those same boxes to look up the type, brand
' and category descriptions. Handlers share form state: AddMode (0 when viewing an existing item,
' 1 or more when adding), mQuery, mpictchanged and CondTop. The description combos copy their
' selected value back into the code boxes only while adding.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Object
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types

Partial Public Class ICItems
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the first row GetItems returns for the typed code. If no row comes back, every field
    ''' keeps its current text, but the three description lookups below still run on whatever codes
    ''' the boxes hold.
    ''' </summary>
    Private Sub Retr_Item()
        Dim dtTmp As DataTable
        dtTmp = GetItems(itemcode.Text)
        If dtTmp.Rows.Count >= 1 Then
            ' A null inactive value and any value of 0 or less leave the box unchecked; only a
            ' positive value checks it.
            If IsDBNull(dtTmp.Rows(0).Item("inactive")) Then
                Inactive.Checked = False
            Else
                If dtTmp.Rows(0).Item("inactive") <= 0 Then
                    Inactive.Checked = False
                Else
                    Inactive.Checked = True
                End If
            End If

            If IsDBNull(dtTmp.Rows(0).Item("inactive")) Then
                Inactive.Checked = False
            Else
                If dtTmp.Rows(0).Item("inactive") <= 0 Then
                    Inactive.Checked = False
                Else
                    Inactive.Checked = True
                End If
            End If

            ' These run after Inactive.Checked is set, so in add mode the stored user and time
            ' replace the stamp that Inactive_CheckedChanged writes when the check changes.
            inactuser.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("inactuser")), "", dtTmp.Rows(0).Item("inactuser"))
            inactdttm.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("inactdttm")), "", dtTmp.Rows(0).Item("inactdttm"))
            ' Null id and code columns become 0 rather than empty, so the lookups below search for
            ' code 0.
            itemid.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("itemid")), 0, dtTmp.Rows(0).Item("itemid"))
            ' olditemcode keeps the trimmed code as it was loaded; a null code leaves its previous
            ' text.
            If IsDBNull(dtTmp.Rows(0).Item("itemcode")) Then
            Else
                olditemcode.Text = Trim(dtTmp.Rows(0).Item("itemcode"))
            End If
            itemdesc.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("itemdesc")), "", dtTmp.Rows(0).Item("itemdesc"))
            itemtypecode.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("itemtypecode")), 0, dtTmp.Rows(0).Item("itemtypecode"))
            brandcode.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("brandcode")), 0, dtTmp.Rows(0).Item("brandcode"))
            catecode.Text = IIf(IsDBNull(dtTmp.Rows(0).Item("catecode")), 0, dtTmp.Rows(0).Item("catecode"))
            If IsDBNull(dtTmp.Rows(0).Item("hscode")) Then
            Else
                hscode.Text = dtTmp.Rows(0).Item("hscode")
            End If
            ' Each null numeric column leaves the control's earlier text in place rather than
            ' clearing it. Val turns the stored value into a number, so a stored "12.50" shows as
            ' 12.5.
            If IsDBNull(dtTmp.Rows(0).Item("packsize")) Then
            Else
                packsize.Text = Val(dtTmp.Rows(0).Item("packsize"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("mtrspctn")) Then
            Else
                mtrspctn.Text = Val(dtTmp.Rows(0).Item("mtrspctn"))
            End If
            ' Any error while filling the packing unit is skipped, and GoTo 0 turns normal error
            ' raising back on for the fields that follow.
            On Error Resume Next
            If IsDBNull(dtTmp.Rows(0).Item("pkngunit")) Then
            Else
                pkngunit.Text = Trim(dtTmp.Rows(0).Item("pkngunit"))
            End If
            On Error GoTo 0
            If IsDBNull(dtTmp.Rows(0).Item("unitwt")) Then
            Else
                unitwt.Text = Val(dtTmp.Rows(0).Item("unitwt"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("unitwidth")) Then
            Else
                unitwidth.Text = Val(dtTmp.Rows(0).Item("unitwidth"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("unitlength")) Then
            Else
                unitlength.Text = Val(dtTmp.Rows(0).Item("unitlength"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("minstock")) Then
            Else
                minstock.Text = Val(dtTmp.Rows(0).Item("minstock"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("maxstock")) Then
            Else
                maxstock.Text = Val(dtTmp.Rows(0).Item("maxstock"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("reordlevel")) Then
            Else
                reordlevel.Text = Val(dtTmp.Rows(0).Item("reordlevel"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("propcostrate")) Then
            Else
                propcostrate.Text = Val(dtTmp.Rows(0).Item("propcostrate"))
            End If
            If IsDBNull(dtTmp.Rows(0).Item("refitemcode")) Then
            Else
                refitemcode.Text = Trim(dtTmp.Rows(0).Item("refitemcode"))
            End If
        End If

        ' Errors in the three description lookups are skipped, so a failed query does not stop the
        ' form from loading.
        On Error Resume Next

        Dim DtTmp2 As DataTable

        ' Val turns the code box text into a number: an empty box gives 0 and "12abc" gives 12, so
        ' the query always gets a number.
        mQuery = "Select * from icitemtypes where itemtypecode=" & Val(itemtypecode.Text) & ""
        DtTmp2 = getdata(dsnCompType, dsnCompStr, mQuery)
        If DtTmp2.Rows.Count >= 1 Then
            itemtypedesc.Text = IIf(IsDBNull(DtTmp2.Rows(0).Item("itemtypedesc")), "", DtTmp2.Rows(0).Item("itemtypedesc"))
        End If

        mQuery = "Select * from icitembrands where brandcode=" & Val(brandcode.Text) & ""
        DtTmp2 = getdata(dsnCompType, dsnCompStr, mQuery)
        If DtTmp2.Rows.Count >= 1 Then
            branddesc.Text = IIf(IsDBNull(DtTmp2.Rows(0).Item("branddesc")), "", DtTmp2.Rows(0).Item("branddesc"))
        End If

        mQuery = "Select * from icitemcate where catecode=" & Val(catecode.Text) & ""
        DtTmp2 = getdata(dsnCompType, dsnCompStr, mQuery)
        If DtTmp2.Rows.Count >= 1 Then
            catedesc.Text = IIf(IsDBNull(DtTmp2.Rows(0).Item("catedesc")), "", DtTmp2.Rows(0).Item("catedesc"))
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Only while adding: if the code typed in already belongs to an item, that item is loaded into
    ''' the form instead of staying blank.
    ''' </summary>
    Private Sub itemcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles itemcode.LostFocus
        Dim itemdt As DataTable
        If AddMode >= 1 Then
            itemdt = GetItems(itemcode.Text)
            If itemdt.Rows.Count >= 1 Then
                Retr_Item()
            End If
        End If


    End Sub

    ''' <summary>
    ''' mpictchanged is set before the code check, so the flag is raised even when the pick is
    ''' refused or the dialog is cancelled.
    ''' </summary>
    Private Sub PickPict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictPick.Click
        Dim openFile As OpenFileDialog
        mpictchanged = 1
        If Len(Trim(itemcode.Text)) <= 0 Then
            MsgBox("Invalid Item Code, please enter itemcode first!")
            Exit Sub
        End If
        openFile = New OpenFileDialog

        openFile.InitialDirectory = sStartupPath & "\images"

        If openFile.ShowDialog() = DialogResult.OK Then
            ' The file's bytes are read into a MemoryStream, so the image does not depend on the
            ' file staying open after this line.
            itempict.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(openFile.FileName)))
        End If
        openFile.Dispose()

    End Sub

    ''' <summary>
    ''' Pastes the clipboard picture, saves it under the pictures folder named after the item code,
    ''' and shows the saved file. Under Resume Next, any failed step is skipped silently. A
    ''' clipboard with no image leaves the picture unchanged, though mpictchanged is already set.
    ''' </summary>
    Private Sub PastePict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictPaste.Click
        Dim x As Image
        Dim searchstring As String
        mpictchanged = 1
        On Error Resume Next
        x = Clipboard.GetImage
        If x Is Nothing Then Exit Sub
        itempict.Image = x
        ' The file name is the code with spaces, hyphens, slashes and CR-LF pairs removed:
        ' "AB-12/3 X" gives "AB-12/3X", then "AB12/3X", then "AB123X".
        searchstring = Trim(itemcode.Text)
        searchstring = Trim(Replace(searchstring, " ", ""))
        searchstring = Trim(Replace(searchstring, "-", ""))
        searchstring = Trim(Replace(searchstring, "/", ""))
        searchstring = Trim(Replace(searchstring, Chr(13) + Chr(10), ""))

        x.Save(sStartupPath & "\pictures\" & searchstring & ".jpg")
        itempict.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(sStartupPath & "\pictures\" & searchstring & ".jpg")))

    End Sub

    ''' <summary>
    ''' Works only in view mode (AddMode 0). It refuses if any uncancelled row in the year-tagged
    ''' transaction table uses this code. Otherwise, after a Yes, it flags the item and then its
    ''' rates as cancelled.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim f As Integer
        Dim response As Object

        If AddMode = 0 Then
            ' f counts the checks that block deletion; with the single check below it is 0 or 1.
            f = 0

            mQuery = "itemcode='" & SqlText(Trim(itemcode.Text)) & "' and (iscancel is null or iscancel<=0) "
            If check_tranexist(dsnCompType, dsnCompStr, "ictran" & sYearTag & "", mQuery) = True Then
                f = f + 1
            End If

            If f <> 0 Then
                MsgBox("Item is in used, cannot be deleted!")
                Exit Sub
            End If


            response = MsgBox("Are You Sure, Delete this Item ?", MsgBoxStyle.YesNo, "Question")
            If response = MsgBoxResult.Yes Then
                misErrors = 0
                mErrMessage = ""
                ' The item row is not removed. It is flagged cancelled and stamped with the user
                ' and time. The format "yyyyMMdd HHmm" uses the 24-hour hour, so 15:05 is written
                ' as 1505.
                mQuery = "update ICItems set iscancel=1,cancuser='" & sUserId & "',cancdttm='" & Format(Now, "yyyyMMdd HHmm") & "' where itemcode='" & SqlText(itemcode.Text) & "' "
                ' exec_sql's result is treated as error text: an empty or blank string means
                ' success. On failure the sub stops before the rates are touched.
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)

                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    MsgBox("Cancellation Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                End If

                ' Rates are cancelled only after the item update succeeded. If this update fails,
                ' the item stays cancelled while its rates do not.
                mQuery = "update icitemrate" & sYearTag & " set iscancel=1 where itemcode='" & SqlText(itemcode.Text) & "' "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) > 0 Then MsgBox("Cancellation Failed ...... " & Trim(mErrMessage)) : Exit Sub

                MsgBox("Code deleted Seccessfully!")
                ' Clearing the code leaves no cancelled item on the form as the current code.
                itemcode.Text = ""
            End If
        End If
    End Sub
    Private Sub Find_Now_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Find_Now.Click
        FindNow()

    End Sub
    ''' <summary>
    ''' Builds and runs the item search. The control code always filters, and each non-empty box
    ''' adds a LIKE '%text%' condition. For example, brand "abc" and text "bolt" add branddesc like
    ''' '%abc%' and (itemdesc like '%bolt%' or any of aliasname1 to aliasname4 like '%bolt%').
    ''' Cancelled items are never listed.
    ''' </summary>
    Private Sub FindNow()
        ' CStr of an empty SelectedValue gives "", so with no selection only items with an empty
        ' control code match.
        ctrlcode.Text = CStr(ctrldesc.SelectedValue)
        ' CondTop is put at the end of the query for one search only and is cleared below.
        mFindQuery = "select a.itemcode,a.RefItemCode,a.itemdesc,b.branddesc "
        mFindQuery = mFindQuery + "from icitems" & sYearTag & " a left join icitembrands b on b.brandcode=a.brandcode "
        mFindQuery = mFindQuery + "where (a.iscancel is null or a.iscancel<=0) "
        mFindQuery = mFindQuery + "and a.ctrlcode='" & ctrlcode.Text & "' "
        If Len(Trim(findbrand.Text)) <> 0 Then mFindQuery = mFindQuery & "and b.branddesc like '%" & SqlText(Trim(findbrand.Text)) & "%' "
        If Len(Trim(finditem.Text)) <> 0 Then mFindQuery = mFindQuery & "and a.itemcode like '%" & SqlText(Trim(finditem.Text)) & "%' "
        If Len(Trim(findrefitemcode.Text)) <> 0 Then mFindQuery = mFindQuery & "and a.RefItemCode like '%" & SqlText(Trim(findrefitemcode.Text)) & "%' "
        If Len(Trim(FindStr.Text)) <> 0 Then
            mFindQuery = mFindQuery & "and (a.itemdesc like '%" & SqlText(Trim(FindStr.Text)) & "%' "
            mFindQuery = mFindQuery & "or a.aliasname1 like '%" & SqlText(Trim(FindStr.Text)) & "%' "
            mFindQuery = mFindQuery & "or a.aliasname2 like '%" & SqlText(Trim(FindStr.Text)) & "%' "
            mFindQuery = mFindQuery & "or a.aliasname3 like '%" & SqlText(Trim(FindStr.Text)) & "%' "
            mFindQuery = mFindQuery & "or a.aliasname4 like '%" & SqlText(Trim(FindStr.Text)) & "%' "
            mFindQuery = mFindQuery & ") "
        End If
        mFindQuery = mFindQuery & "order by a.itemcode " & CondTop

        CondTop = ""
        ' The result is kept in dtFindHelpData and the grid is bound to its view. Only then is the
        ' grid styled, because SetupGridFindView indexes columns 0 to 3, and those exist once the
        ' four selected columns are bound.
        dtFindHelpData = getdata(dsnCompType, dsnCompStr, mFindQuery)
        GridFind.DataSource = dtFindHelpData.DefaultView
        SetupGridFindView()

    End Sub

    ''' <summary>
    ''' Column widths follow the query's column order: item code 70, reference code 70, description
    ''' 290 and brand 50.
    ''' </summary>
    Private Sub SetupGridFindView()
        ' Format the Grid
        With GridFind.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(GridFind.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


        With GridFind
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False

            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False


            .Columns(0).Width = 70
            .Columns(0).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(1).Width = 70
            .Columns(1).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(2).Width = 290
            .Columns(2).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(3).Width = 50
            .Columns(3).DefaultCellStyle.BackColor = Color.Lavender
        End With
    End Sub

    ''' <summary>
    ''' Each change in any of the four search boxes reruns the whole query, so results follow every
    ''' keystroke.
    ''' </summary>
    Private Sub Findstr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindStr.TextChanged
        FindNow()
    End Sub

    Private Sub GridFind_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellDoubleClick
        ' Populate the item code before loading the record.
        If GridFind.Rows.Count > 0 And e.RowIndex >= 0 Then
            With GridFind
                If IsDBNull(.Rows(e.RowIndex).Cells(0).Value) Then
                Else
                    itemcode.Text = CStr(.Rows(e.RowIndex).Cells(0).Value)
                End If

            End With
        End If
        ' If the clicked cell was null or a header was clicked, whatever code was already in the
        ' box is loaded. Setting AddMode to 0 before RefrForm and ActiForm opens the item in view
        ' mode.
        If Len(Trim(itemcode.Text)) <> 0 Then
            CurRec = 1
            AddMode = 0
            RefrForm()
            ActiForm()
        End If
    End Sub

    Private Sub finditem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles finditem.TextChanged
        FindNow()
    End Sub

    Private Sub findbrand_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles findbrand.TextChanged
        FindNow()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        If GridFind.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If
        SaveFileDialog1.DefaultExt = "csv"
        SaveFileDialog1.Filter = "CSV Files (*.csv)|*.csv"
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Then Exit Sub
        ' The rows shown in the find grid go to a CSV file, with the column names as header line.
        Dim csv = Function(values As IEnumerable(Of Object)) String.Join(",", From v In values Select """" & Replace(CStr(v), """", """""") & """")
        Dim lines As New List(Of String)
        ' The first line holds the header texts in the grid's column order; each grid row then
        ' adds one line of formatted cell values.
        lines.Add(csv(From c As DataGridViewColumn In GridFind.Columns Select c.HeaderText))
        For Each r As DataGridViewRow In GridFind.Rows
            lines.Add(csv(From c As DataGridViewCell In r.Cells Select c.FormattedValue))
        Next
        File.WriteAllLines(SaveFileDialog1.FileName, lines)

    End Sub


    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Close()
    End Sub

    Private Sub rtprice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only while adding does checking the box stamp the current user and time, and unchecking it
    ''' clear both. In view mode the check changes without touching the stamp.
    ''' </summary>
    Private Sub Inactive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inactive.CheckedChanged
        If AddMode >= 1 Then
            If Inactive.Checked = True Then
                inactuser.Text = sUserId
                ' Now is turned into text in the current culture's date and time format.
                inactdttm.Text = Now
            Else
                inactuser.Text = ""
                inactdttm.Text = ""
            End If
        End If
    End Sub

    Private Sub GridFind_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellContentClick

    End Sub

    ''' <summary>
    ''' Does nothing when no picture is shown. CreatePrompt asks before creating a file that doesn't
    ''' exist yet.
    ''' </summary>
    Private Sub DownLoadPict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictDownload.Click
        If itempict.Image Is Nothing Then Exit Sub
        SaveFileDialog1.CreatePrompt = True
        SaveFileDialog1.DefaultExt = "jpg"
        SaveFileDialog1.Filter = "File Images (*.jpg;*.jpeg;) | *.jpg;*.jpeg; |PNG Images | *.png |GIF Images | *.GIF"
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            itempict.Image.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

    End Sub

    Private Sub PictClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictClear.Click
        ' Clearing counts as a picture change through mpictchanged, just as a pick or paste does.
        mpictchanged = 1
        itempict.Image = Nothing
    End Sub

    Private Sub itemid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemid.TextChanged

    End Sub

    Private Sub packsize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles packsize.TextChanged

    End Sub

    Private Sub pkngunit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pkngunit.SelectedIndexChanged

    End Sub

    Private Sub wtpunit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtrspctn.TextChanged

    End Sub

    Private Sub itemtypedesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemtypedesc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' While adding, the chosen type's value becomes the type code. With no selection, CStr gives
    ''' an empty code.
    ''' </summary>
    Private Sub itemtypedesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemtypedesc.TextChanged
        If AddMode >= 1 Then
            itemtypecode.Text = CStr(itemtypedesc.SelectedValue)
        End If
    End Sub

    Private Sub catedesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles catedesc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' While adding, the selected category's value is copied into the category code box; with
    ''' nothing selected the code becomes empty.
    ''' </summary>
    Private Sub catedesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles catedesc.TextChanged
        If AddMode >= 1 Then
            catecode.Text = CStr(catedesc.SelectedValue)
        End If
    End Sub

    Private Sub branddesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles branddesc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' While adding, the selected brand's value is copied into the brand code box; with nothing
    ''' selected the code becomes empty.
    ''' </summary>
    Private Sub branddesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles branddesc.TextChanged
        If AddMode >= 1 Then
            brandcode.Text = CStr(branddesc.SelectedValue)
        End If
    End Sub

    Private Sub Cntr_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Cntr.Paint

    End Sub

    Private Sub findrefitemcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findrefitemcode.TextChanged
        FindNow()
    End Sub

    ''' <summary>
    ''' While adding, HelpShow opens a picker seeded with the current HS code, its result replaces
    ''' the box text, and focus returns to the box.
    ''' </summary>
    Private Sub h_hscode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_hscode.Click
        If AddMode >= 1 Then
            hscode.Text = HelpShow("hscode", Me.Name, hscode.Text, "hscode", sBranCode, "")
            hscode.Focus()

        End If
    End Sub

    ''' <summary>
    ''' F2 in the HS code box opens the same picker as the help button, and likewise only while
    ''' adding.
    ''' </summary>
    Private Sub hscode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles hscode.KeyDown
        If AddMode >= 1 Then
            If e.KeyCode = Keys.F2 Then
                hscode.Text = HelpShow("hscode", Me.Name, hscode.Text, "hscode", sBranCode, "")
                hscode.Focus()
            End If
        End If
    End Sub
End Class
