Imports System.Configuration
Imports MySql.Data.MySqlClient

''' <summary>
''' The program's start, the globals that the item screen reads and the data helpers it calls.
''' </summary>
Public Module ModGlobal
    Public sMenudesc, sCompName, sUserId, sAccess, sBranCode, sYearTag As String
    Public sStartupPath, sErrMessage As String
    Public dsnCompType, dsnCompStr As String
    Public MWeb_URL_Items, MFTP_HostName_items, MFTP_UserName_items, MFTP_Password_items As String

    Public Sub Main()
        LoadSettings()
        Application.EnableVisualStyles()
        Application.Run(New ICItems)
    End Sub

    ''' <summary>
    ''' Fills the globals from the program's settings (App.config). There is no login here: the user
    ''' and the access string come from the settings.
    ''' </summary>
    Public Sub LoadSettings()
        Dim s As Specialized.NameValueCollection = ConfigurationManager.AppSettings
        sMenudesc = s("sMenudesc")
        sCompName = s("sCompName")
        sUserId = s("sUserId")
        sAccess = s("sAccess")
        sBranCode = s("sBranCode")
        sYearTag = s("sYearTag")
        dsnCompType = s("dsnCompType")
        dsnCompStr = s("dsnCompStr")
        MWeb_URL_Items = s("MWeb_URL_Items")
        MFTP_HostName_items = s("MFTP_HostName_items")
        MFTP_UserName_items = s("MFTP_UserName_items")
        MFTP_Password_items = s("MFTP_Password_items")
        sStartupPath = Application.StartupPath
        sErrMessage = ""
    End Sub

    ''' <summary>
    ''' Runs a query and returns its rows. Values in args are bound to @p0, @p1, ...
    ''' </summary>
    Public Function getdata(ByVal dsnType As String, ByVal dsnStr As String, ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
        Dim dt As New DataTable
        Using cn As New MySqlConnection(dsnStr), da As New MySqlDataAdapter(sql, cn)
            For i As Integer = 0 To args.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, args(i))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Runs a statement; returns "" when it ran, else the error text.
    ''' </summary>
    Public Function exec_sql(ByVal dsnType As String, ByVal dsnStr As String, ByVal sql As String) As String
        Try
            Using cn As New MySqlConnection(dsnStr), cmd As New MySqlCommand(sql, cn)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' True when a row of the table meets the condition (an SQL where clause).
    ''' </summary>
    Public Function check_tranexist(ByVal dsnType As String, ByVal dsnStr As String, ByVal table As String, ByVal condition As String) As Boolean
        Return getdata(dsnType, dsnStr, "select 1 from " & table & " where " & condition & " limit 1").Rows.Count > 0
    End Function

    Public Function GetItems(ByVal itemcode As String) As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from icitems" & sYearTag & " where itemcode=@p0", itemcode)
    End Function

    Public Function GetItemCtrls() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select ctrlcode,ctrldesc from icitemctrls where (iscancel is null or iscancel<=0) order by ctrldesc")
    End Function

    Public Function GetBrands() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select brandcode,branddesc from icitembrands where (iscancel is null or iscancel<=0) order by branddesc")
    End Function

    Public Function GetCategories() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select catecode,catedesc from icitemcate where (iscancel is null or iscancel<=0) order by catedesc")
    End Function

    ''' <summary>
    ''' Opens a modal list of the rows of the help table helpName (narrowed by condition, an SQL
    ''' where clause, when one is given). Enter or a double-click returns the chosen row's
    ''' fieldName; Esc or closing returns currentValue.
    ''' </summary>
    Public Function HelpShow(ByVal helpName As String, ByVal formName As String, ByVal currentValue As String, ByVal fieldName As String, ByVal branCode As String, ByVal condition As String) As String
        Dim sql As String = "select * from " & helpName
        If Len(Trim(condition)) > 0 Then sql = sql & " where " & condition
        Using frm As New HelpList With {.Text = "Help : " & helpName, .Value = currentValue, .Field = fieldName}
            frm.Grid.DataSource = getdata(dsnCompType, dsnCompStr, sql & " order by 1").DefaultView
            frm.ShowDialog()
            Return frm.Value
        End Using
    End Function

    ''' <summary>
    ''' Sends a file by FTP to remoteUrl; returns "" when it arrived, else the error text.
    ''' </summary>
    Public Function UploadFile(ByVal localFile As String, ByVal remoteUrl As String, ByVal user As String, ByVal password As String) As String
        Try
            Using wc As New Net.WebClient
                wc.Credentials = New Net.NetworkCredential(user, password)
                wc.UploadFile(remoteUrl, localFile)
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Module

''' <summary>
''' The list that HelpShow opens: typing in the box filters the rows, Enter or a double-click takes
''' the current row, Esc closes.
''' </summary>
Public Class HelpList
    Inherits Form
    Friend WithEvents FindBox As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend Value, Field As String

    Public Sub New()
        Controls.Add(Grid)
        Controls.Add(FindBox)
        ActiveControl = FindBox
        Size = New Size(500, 400)
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            Take()
            Return True
        ElseIf keyData = Keys.Escape Then
            Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If e.RowIndex >= 0 Then Take()
    End Sub

    Private Sub Take()
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Value = CStr(Grid.CurrentRow.Cells(Field).Value)
        Close()
    End Sub

    Private Sub FindBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FindBox.TextChanged
        Dim dv As DataView = Grid.DataSource
        Dim likeText As String = "like '%" & Replace(FindBox.Text, "'", "''") & "%'"
        dv.RowFilter = String.Join(" or ", From c As DataColumn In dv.Table.Columns Select "convert([" & c.ColumnName & "], 'System.String') " & likeText)
    End Sub
End Class
