' Windows form for browsing, adding and editing inventory items, with per-branch prices and a
' picture. On load it reads the user's access flags, fills the lookup combos, finds records and
' then runs RefrForm and ActiForm. AddMode and CurRec are shared by every routine here: AddMode 1
' means a new or edited item, a value equal to Nothing means browsing, and CurRec above zero means
' a record is loaded. RefrForm fills or blanks the fields, and ActiForm then locks or unlocks them
' and sets the buttons through ButtRefr.
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class ICItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes Enter act as Tab in text boxes, combo boxes and date pickers, so the user moves field
    ''' to field. Returning True marks the key as handled, so the control never receives the Enter
    ''' itself.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim nwkey As Keys = CType(msg.WParam.ToInt32(), Keys)
        Dim fcs As String

        Select Case nwkey
            Case Keys.Enter
                fcs = ActiveControl.GetType().Name.Trim().ToUpper()
                If fcs = "TextBox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf fcs = "ComboBox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf fcs = "DateTimePicker".ToUpper() Then
                    SendKeys.Send("{tab}")
                    Return True
                End If
        End Select
        ' Every other key, and Enter on any other control type, goes through normal processing.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub ICItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fileVersion As String
        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        fileVersion = fvi.FileVersion
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Ver. " & fileVersion
        ' sAccess holds one flag character per right: position 1 add, 2 edit, 3 delete, 4 print.
        ' For example "1101" allows add, edit and print but not delete. A string too short for a
        ' position gives "" from Mid, so that right is off.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"
        ' Set before FindNow runs.
        CondTop = "limit 50"
        ' The combos are bound before FindNow and RefrForm, so their lists already exist when a
        ' record's values are shown in them.
        Call binditemCtrl()
        Call BindBrands()
        Call BindCategories()
        Call BindItemTypes()
        Call BindUnits()
        ' Clearing the mode state and the item code puts the form in browse mode with no record
        ' before the first search.
        ActiInit = Nothing
        CurRec = Nothing
        AddMode = Nothing
        itemcode.Text = ""
        Call FindNow()
        Call RefrForm()
        Call ActiForm()
    End Sub

    Private Sub BindItemTypes()
        Dim zds As DataTable
        zds = getdata(dsnCompType, dsnCompStr, "select itemtypecode,itemtypedesc from icitemtypes where (iscancel is null or iscancel<=0) order by itemtypedesc")
        itemtypedesc.DisplayMember = "itemtypedesc"
        itemtypedesc.ValueMember = "itemtypecode"
        itemtypedesc.DataSource = zds.DefaultView
        ' An empty list gets index -1, so nothing is selected rather than an error on index 0.
        If zds.Rows.Count > 0 Then
            itemtypedesc.SelectedIndex = 0
        Else
            itemtypedesc.SelectedIndex = -1
        End If
    End Sub
    Private Sub BindUnits()
        Dim zds As DataTable
        zds = getdata(dsnCompType, dsnCompStr, "select itemunitcode,itemunitdesc from icitemunits where (iscancel is null or iscancel<=0) order by itemunitdesc")
        pkngunit.DisplayMember = "itemunitdesc"
        ' Value and display are both the description, so SelectedValue gives the unit text, the
        ' same kind of value as the "PCS" default RefrForm writes.
        pkngunit.ValueMember = "itemunitdesc"
        pkngunit.DataSource = zds.DefaultView
        If zds.Rows.Count > 0 Then
            pkngunit.SelectedIndex = 0
        Else
            pkngunit.SelectedIndex = -1
        End If
    End Sub
    Private Sub BindCategories()
        Dim zds As DataTable
        zds = GetCategories()
        catedesc.DisplayMember = "catedesc"
        catedesc.ValueMember = "catecode"
        catedesc.DataSource = zds.DefaultView
        If zds.Rows.Count > 0 Then
            catedesc.SelectedIndex = 0
        Else
            catedesc.SelectedIndex = -1
        End If
    End Sub

    Private Sub binditemCtrl()
        Dim zds As DataTable
        zds = GetItemCtrls()
        ctrldesc.DisplayMember = "ctrldesc"
        ctrldesc.ValueMember = "ctrlcode"
        ctrldesc.DataSource = zds.DefaultView
        If zds.Rows.Count > 0 Then
            ctrldesc.SelectedIndex = 0
        Else
            ctrldesc.SelectedIndex = -1
        End If
    End Sub

    Private Sub BindBrands()
        Dim zds As DataTable
        zds = GetBrands()
        branddesc.DisplayMember = "branddesc"
        branddesc.ValueMember = "brandcode"
        branddesc.DataSource = zds.DefaultView
        If zds.Rows.Count > 0 Then
            branddesc.SelectedIndex = 0
        Else
            branddesc.SelectedIndex = -1
        End If
    End Sub

    Private Sub RefrForm()
        Dim zds As DataTable
        Dim itemcd, partnm, bmppath As String
        Dim xitmData As DataTable


        ' Fields are blanked when browsing or starting a new item (AddMode 1 with no current
        ' record). Editing, where CurRec is 1, skips this block and keeps the loaded values.
        If (AddMode = Nothing Or (AddMode = 1 And CurRec = Nothing)) Then
            itemid.Text = 0
            olditemcode.Text = ""
            itemdesc.Text = ""
            Inactive.Checked = False
            itempict.BackgroundImage = Nothing
            brandcode.Text = 0
            branddesc.Text = " "
            catecode.Text = 0
            catedesc.Text = ""
            itemtypecode.Text = 0
            itemtypedesc.Text = ""
            Inactive.Checked = False
            pkngunit.Text = "PCS"
            packsize.Text = 1
            mtrspctn.Text = 0
            minstock.Text = 0
            maxstock.Text = 0
            reordlevel.Text = 0
            unitwt.Text = 0
            unitwidth.Text = 0
            unitlength.Text = 0
            hscode.Text = ""
            propcostrate.Text = 0
            refitemcode.Text = ""
            ' With no current record no item is looked up. In browse mode the sub ends here, before
            ' the picture and branch grid are reloaded; a new item reloads them for its blank code.
            If CurRec <= 0 And AddMode = Nothing Then Exit Sub
            ' Reached only while browsing with a record: the item is looked up by its code, and if
            ' no row comes back the sub stops before the picture and grid are loaded.
            If CurRec > 0 Then
                xitmData = GetItems(itemcode.Text)
                If xitmData.Rows.Count < 1 Then Exit Sub
                Call Retr_Item()
            End If
        End If


        ' The picture is counted as unchanged right after a refresh.
        mpictchanged = 0
        ' The picture file name is built from the code with spaces, slashes and line breaks
        ' removed. For example "AB 12/3" becomes "items_AB123.jpg" under MWeb_URL_Items.
        partnm = Trim(itemcode.Text)
        partnm = Replace(partnm, " ", "")
        partnm = Replace(partnm, "/", "")
        partnm = Replace(partnm, vbNewLine, "")
        itemcd = "items_" & Trim(partnm) & ".jpg"
        bmppath = MWeb_URL_Items & itemcd
        ' Errors while resetting or pointing the picture box at the file are ignored, so a bad
        ' path does not stop the price grid from loading.
        On Error Resume Next
        itempict.Image = Nothing
        itempict.ImageLocation = bmppath
        On Error GoTo 0

        ' The left join gives every branch a row even when the item has no rate there, and ifnull
        ' shows the missing prices and tax as 0. A new item with a blank code matches no rates, so
        ' each branch starts at 0.
        mQuery = "select a.brancode,a.brandesc,a.brancurrency,ifnull(b.prprice,0) as prprice,ifnull(b.whprice,0) as whprice,ifnull(b.staxpct,0) as staxpct from "
        ' Single quotes in the code are doubled so an apostrophe stays inside the SQL string
        ' literal.
        mQuery = mQuery & "(adbranches a left join icitemrate b on b.brancode=a.brancode and b.itemcode='" & Replace(Trim(itemcode.Text), "'", "''") & "') "
        mQuery = mQuery & "order by a.brancode "
        zds = getdata(dsnCompType, dsnCompStr, mQuery)
        DataGridView2.DataSource = zds
        With DataGridView2
            .Columns("brancode").Width = 50
            .Columns("brandesc").Width = 150
            .Columns("brancurrency").Width = 50
            .Columns("prprice").Width = 80
            .Columns("whprice").Width = 80
            .Columns("staxpct").Width = 80
            ' Only the three rate columns can be typed into. Branch code, name and currency stay
            ' read-only and shaded lavender.
            .Columns("brancode").ReadOnly = True
            .Columns("brandesc").ReadOnly = True
            .Columns("brancurrency").ReadOnly = True
            .Columns("prprice").ReadOnly = False
            .Columns("whprice").ReadOnly = False
            .Columns("staxpct").ReadOnly = False
            .Columns("brancode").DefaultCellStyle.BackColor = Color.Lavender
            .Columns("brandesc").DefaultCellStyle.BackColor = Color.Lavender
            .Columns("brancurrency").DefaultCellStyle.BackColor = Color.Lavender
            .Columns("prprice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("whprice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("staxpct").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub
    Private Sub ActiForm()
        ' Buttons are set first from the same AddMode and CurRec state.
        Call ButtRefr()
        itemid.ReadOnly = True
        ' Any AddMode of 1 or more unlocks the fields. Several controls are set more than once
        ' below, and the last assignment is the one that holds.
        itemcode.ReadOnly = AddMode < 1
        PictPaste.Enabled = AddMode >= 1
        PictPick.Enabled = AddMode >= 1
        PictDownload.Enabled = True
        PictClear.Enabled = AddMode >= 1
        packsize.ReadOnly = AddMode < 1
        mtrspctn.ReadOnly = AddMode < 1
        minstock.ReadOnly = AddMode < 1
        pkngunit.Enabled = AddMode >= 1
        catedesc.Enabled = AddMode >= 1
        branddesc.Enabled = AddMode >= 1
        itemtypedesc.Enabled = AddMode >= 1
        pkngunit.Enabled = AddMode >= 1
        itemdesc.ReadOnly = AddMode < 1
        Inactive.Enabled = AddMode >= 1
        branddesc.Enabled = AddMode >= 1
        ctrldesc.Enabled = AddMode >= 1
        pkngunit.Enabled = AddMode >= 1
        packsize.ReadOnly = AddMode < 1
        mtrspctn.ReadOnly = AddMode < 1
        minstock.ReadOnly = AddMode < 1
        maxstock.ReadOnly = AddMode < 1
        reordlevel.ReadOnly = AddMode < 1
        unitwt.ReadOnly = AddMode < 1
        unitwidth.ReadOnly = AddMode < 1
        unitlength.ReadOnly = AddMode < 1
        ' The HS code box stays read-only in every mode; only h_hscode is toggled.
        hscode.ReadOnly = True
        h_hscode.Enabled = AddMode >= 1
        propcostrate.ReadOnly = AddMode < 1
        refitemcode.ReadOnly = AddMode < 1
        If AddMode = Nothing Then
            itemdesc.ReadOnly = True
            Inactive.Enabled = False
            branddesc.Enabled = False
        Else
            itemdesc.ReadOnly = False
            Inactive.Enabled = True
            branddesc.Enabled = True
        End If
        DataGridView2.ReadOnly = AddMode < 1
        pkngunit.Enabled = AddMode >= 1
        If AddMode = Nothing Then
            Cntr.Enabled = True
            itemdesc.ReadOnly = True
            Inactive.Enabled = False
            branddesc.Enabled = False
        Else
            Cntr.Enabled = True
            itemdesc.ReadOnly = False
            Inactive.Enabled = True
            branddesc.Enabled = True
            ' Focus goes to the item code whenever it is writable, which holds for any AddMode of
            ' 1 or more.
            If itemcode.ReadOnly = False Then
                itemcode.Focus()
            Else
                itemdesc.Focus()
            End If
        End If
    End Sub

    Private Sub ButtRefr()
        ' Everything but Exit is disabled first, so each mode enables only its own buttons.
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdDel.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        If AddMode = Nothing Then
            cmdNew.Enabled = AlowAdd
            ' Edit and Delete need both the access flag and a loaded record.
            cmdEdt.Enabled = AlowEdt And CurRec > 0
            cmdDel.Enabled = AlowDel And CurRec > 0
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' Clearing the code and CurRec before RefrForm makes it take the blanking branch and load
        ' the branch grid with zero rates.
        itemcode.Text = ""
        CurRec = Nothing
        AddMode = 1
        Call RefrForm()
        Call ActiForm()
    End Sub
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        AddMode = 1
        ' CurRec 1 marks a record as loaded. Only ActiForm is called, so the displayed values stay
        ' as they were and just become editable.
        CurRec = 1
        Call ActiForm()
    End Sub

End Class
