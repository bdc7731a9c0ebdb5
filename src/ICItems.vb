' Declares the designer-managed side of the ICItems form: its constructor, disposal of the
' component container, the item entry controls, and form-level state fields kept for the form's
' lifetime.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ICItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if releasing the container throws.
        Try
            ' The container is released only on an explicit dispose call, never during
            ' finalization, and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses, and Friend scope
    ''' exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents itemtypecode As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents itemtypedesc As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents unitlength As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents unitwidth As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents unitwt As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents propcostrate As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents hscode As TextBox
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Label15 As Label
    Friend WithEvents refitemcode As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents findrefitemcode As TextBox
    Friend WithEvents olditemcode As TextBox
    Friend WithEvents h_hscode As Button

    ''' <summary>
    ''' Each of these fields starts at 0 until it is assigned.
    ''' </summary>
    Dim ActiInit As Integer
    Dim CurRec, AddMode As Integer
    Dim misErrors As Integer
    Dim mQuery As String
    Dim MaxCode, CurrCode As Integer
    Dim dbFindAdapter As SqlClient.SqlDataAdapter
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mErrMessage As String

    ''' <summary>
    ''' These permission flags start False until set.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    Dim CondTop As String = ""
    Dim mpictchanged As Integer = 0
    ''' <summary>
    ''' Declared without an As clause, so it is an Object and calls through it are late bound.
    ''' </summary>
    Dim DataGridView1
End Class
