Partial Class ICItems
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BranchLocationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.UsersManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserAccountsRestrictionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ctrldesc = New System.Windows.Forms.ComboBox()
        Me.ctrlcode = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FindStr = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.finditem = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.findrefitemcode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.findbrand = New System.Windows.Forms.TextBox()
        Me.Find_Now = New System.Windows.Forms.Button()
        Me.GridFind = New System.Windows.Forms.DataGridView()
        Me.Cntr = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.itemid = New System.Windows.Forms.TextBox()
        Me.Inactive = New System.Windows.Forms.CheckBox()
        Me.inactuser = New System.Windows.Forms.TextBox()
        Me.inactdttm = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.itemcode = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.olditemcode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.itemdesc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.branddesc = New System.Windows.Forms.ComboBox()
        Me.brandcode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.catedesc = New System.Windows.Forms.ComboBox()
        Me.catecode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.itemtypedesc = New System.Windows.Forms.ComboBox()
        Me.itemtypecode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pkngunit = New System.Windows.Forms.ComboBox()
        Me.txtpacksize = New System.Windows.Forms.Label()
        Me.packsize = New System.Windows.Forms.TextBox()
        Me.txtwtpunit = New System.Windows.Forms.Label()
        Me.mtrspctn = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.minstock = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.maxstock = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.reordlevel = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.unitwt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.unitwidth = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.unitlength = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.hscode = New System.Windows.Forms.TextBox()
        Me.h_hscode = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.propcostrate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.refitemcode = New System.Windows.Forms.TextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.picturepanel = New System.Windows.Forms.Panel()
        Me.itempict = New System.Windows.Forms.PictureBox()
        Me.PictPick = New System.Windows.Forms.Button()
        Me.PictPaste = New System.Windows.Forms.Button()
        Me.PictDownload = New System.Windows.Forms.Button()
        Me.PictClear = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdEdt = New System.Windows.Forms.Button()
        Me.cmdSav = New System.Windows.Forms.Button()
        Me.cmdRev = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdExt = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Cntr.SuspendLayout()
        Me.picturepanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.GridFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itempict, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToolStripMenuItem, Me.BranchLocationsToolStripMenuItem, Me.ToolStripSeparator7, Me.UsersManagementToolStripMenuItem, Me.UserAccountsRestrictionToolStripMenuItem, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExportToolStripMenuItem.Text = "&Export"
        '
        'BranchLocationsToolStripMenuItem
        '
        Me.BranchLocationsToolStripMenuItem.Name = "BranchLocationsToolStripMenuItem"
        Me.BranchLocationsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BranchLocationsToolStripMenuItem.Text = "Branch Locations"
        Me.BranchLocationsToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
        Me.ToolStripSeparator7.Visible = False
        '
        'UsersManagementToolStripMenuItem
        '
        Me.UsersManagementToolStripMenuItem.Name = "UsersManagementToolStripMenuItem"
        Me.UsersManagementToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UsersManagementToolStripMenuItem.Text = "Users Management"
        Me.UsersManagementToolStripMenuItem.Visible = False
        '
        'UserAccountsRestrictionToolStripMenuItem
        '
        Me.UserAccountsRestrictionToolStripMenuItem.Name = "UserAccountsRestrictionToolStripMenuItem"
        Me.UserAccountsRestrictionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UserAccountsRestrictionToolStripMenuItem.Text = "User Accounts Restriction"
        Me.UserAccountsRestrictionToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(177, 6)
        Me.ToolStripSeparator8.Visible = False
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem2.Text = "E&xit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ctrldesc)
        Me.Panel2.Controls.Add(Me.ctrlcode)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.FindStr)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.finditem)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.findrefitemcode)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.findbrand)
        Me.Panel2.Controls.Add(Me.Find_Now)
        Me.Panel2.Controls.Add(Me.GridFind)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(470, 600)
        Me.Panel2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Control"
        '
        'ctrldesc
        '
        Me.ctrldesc.Location = New System.Drawing.Point(90, 6)
        Me.ctrldesc.Name = "ctrldesc"
        Me.ctrldesc.Size = New System.Drawing.Size(260, 21)
        Me.ctrldesc.TabIndex = 2
        '
        'ctrlcode
        '
        Me.ctrlcode.Location = New System.Drawing.Point(356, 6)
        Me.ctrlcode.Name = "ctrlcode"
        Me.ctrlcode.Size = New System.Drawing.Size(100, 20)
        Me.ctrlcode.TabIndex = 3
        Me.ctrlcode.ReadOnly = True
        Me.ctrlcode.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Description"
        '
        'FindStr
        '
        Me.FindStr.Location = New System.Drawing.Point(90, 33)
        Me.FindStr.Name = "FindStr"
        Me.FindStr.Size = New System.Drawing.Size(366, 20)
        Me.FindStr.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 63)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Item Code"
        '
        'finditem
        '
        Me.finditem.Location = New System.Drawing.Point(90, 60)
        Me.finditem.Name = "finditem"
        Me.finditem.Size = New System.Drawing.Size(140, 20)
        Me.finditem.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(240, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Ref. Code"
        '
        'findrefitemcode
        '
        Me.findrefitemcode.Location = New System.Drawing.Point(316, 60)
        Me.findrefitemcode.Name = "findrefitemcode"
        Me.findrefitemcode.Size = New System.Drawing.Size(140, 20)
        Me.findrefitemcode.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Brand"
        '
        'findbrand
        '
        Me.findbrand.Location = New System.Drawing.Point(90, 87)
        Me.findbrand.Name = "findbrand"
        Me.findbrand.Size = New System.Drawing.Size(260, 20)
        Me.findbrand.TabIndex = 7
        '
        'Find_Now
        '
        Me.Find_Now.Location = New System.Drawing.Point(356, 85)
        Me.Find_Now.Name = "Find_Now"
        Me.Find_Now.Size = New System.Drawing.Size(100, 25)
        Me.Find_Now.TabIndex = 8
        Me.Find_Now.Text = "Find &Now"
        '
        'GridFind
        '
        Me.GridFind.AllowUserToAddRows = False
        Me.GridFind.AllowUserToDeleteRows = False
        Me.GridFind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridFind.Location = New System.Drawing.Point(6, 116)
        Me.GridFind.Name = "GridFind"
        Me.GridFind.Size = New System.Drawing.Size(456, 476)
        Me.GridFind.TabIndex = 9
        '
        'Cntr
        '
        Me.Cntr.Controls.Add(Me.Label3)
        Me.Cntr.Controls.Add(Me.itemid)
        Me.Cntr.Controls.Add(Me.Inactive)
        Me.Cntr.Controls.Add(Me.inactuser)
        Me.Cntr.Controls.Add(Me.inactdttm)
        Me.Cntr.Controls.Add(Me.Label2)
        Me.Cntr.Controls.Add(Me.itemcode)
        Me.Cntr.Controls.Add(Me.Label22)
        Me.Cntr.Controls.Add(Me.olditemcode)
        Me.Cntr.Controls.Add(Me.Label5)
        Me.Cntr.Controls.Add(Me.itemdesc)
        Me.Cntr.Controls.Add(Me.Label4)
        Me.Cntr.Controls.Add(Me.branddesc)
        Me.Cntr.Controls.Add(Me.brandcode)
        Me.Cntr.Controls.Add(Me.Label6)
        Me.Cntr.Controls.Add(Me.catedesc)
        Me.Cntr.Controls.Add(Me.catecode)
        Me.Cntr.Controls.Add(Me.Label8)
        Me.Cntr.Controls.Add(Me.itemtypedesc)
        Me.Cntr.Controls.Add(Me.itemtypecode)
        Me.Cntr.Controls.Add(Me.Label7)
        Me.Cntr.Controls.Add(Me.pkngunit)
        Me.Cntr.Controls.Add(Me.txtpacksize)
        Me.Cntr.Controls.Add(Me.packsize)
        Me.Cntr.Controls.Add(Me.txtwtpunit)
        Me.Cntr.Controls.Add(Me.mtrspctn)
        Me.Cntr.Controls.Add(Me.Label12)
        Me.Cntr.Controls.Add(Me.minstock)
        Me.Cntr.Controls.Add(Me.Label11)
        Me.Cntr.Controls.Add(Me.maxstock)
        Me.Cntr.Controls.Add(Me.Label13)
        Me.Cntr.Controls.Add(Me.reordlevel)
        Me.Cntr.Controls.Add(Me.Label18)
        Me.Cntr.Controls.Add(Me.unitwt)
        Me.Cntr.Controls.Add(Me.Label14)
        Me.Cntr.Controls.Add(Me.unitwidth)
        Me.Cntr.Controls.Add(Me.Label17)
        Me.Cntr.Controls.Add(Me.unitlength)
        Me.Cntr.Controls.Add(Me.Label19)
        Me.Cntr.Controls.Add(Me.hscode)
        Me.Cntr.Controls.Add(Me.h_hscode)
        Me.Cntr.Controls.Add(Me.Label16)
        Me.Cntr.Controls.Add(Me.propcostrate)
        Me.Cntr.Controls.Add(Me.Label15)
        Me.Cntr.Controls.Add(Me.refitemcode)
        Me.Cntr.Controls.Add(Me.DataGridView2)
        Me.Cntr.Controls.Add(Me.picturepanel)
        Me.Cntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cntr.Location = New System.Drawing.Point(470, 24)
        Me.Cntr.Name = "Cntr"
        Me.Cntr.Size = New System.Drawing.Size(530, 600)
        Me.Cntr.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Item ID"
        '
        'itemid
        '
        Me.itemid.Location = New System.Drawing.Point(110, 6)
        Me.itemid.Name = "itemid"
        Me.itemid.Size = New System.Drawing.Size(80, 20)
        Me.itemid.TabIndex = 11
        '
        'Inactive
        '
        Me.Inactive.AutoSize = True
        Me.Inactive.Location = New System.Drawing.Point(200, 8)
        Me.Inactive.Name = "Inactive"
        Me.Inactive.Size = New System.Drawing.Size(70, 17)
        Me.Inactive.TabIndex = 12
        Me.Inactive.Text = "Inactive"
        '
        'inactuser
        '
        Me.inactuser.Location = New System.Drawing.Point(280, 6)
        Me.inactuser.Name = "inactuser"
        Me.inactuser.Size = New System.Drawing.Size(90, 20)
        Me.inactuser.TabIndex = 13
        Me.inactuser.ReadOnly = True
        Me.inactuser.TabStop = False
        '
        'inactdttm
        '
        Me.inactdttm.Location = New System.Drawing.Point(376, 6)
        Me.inactdttm.Name = "inactdttm"
        Me.inactdttm.Size = New System.Drawing.Size(140, 20)
        Me.inactdttm.TabIndex = 14
        Me.inactdttm.ReadOnly = True
        Me.inactdttm.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Item Code"
        '
        'itemcode
        '
        Me.itemcode.Location = New System.Drawing.Point(110, 32)
        Me.itemcode.Name = "itemcode"
        Me.itemcode.Size = New System.Drawing.Size(130, 20)
        Me.itemcode.TabIndex = 15
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(250, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Old Code"
        '
        'olditemcode
        '
        Me.olditemcode.Location = New System.Drawing.Point(330, 32)
        Me.olditemcode.Name = "olditemcode"
        Me.olditemcode.Size = New System.Drawing.Size(130, 20)
        Me.olditemcode.TabIndex = 16
        Me.olditemcode.ReadOnly = True
        Me.olditemcode.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Description"
        '
        'itemdesc
        '
        Me.itemdesc.Location = New System.Drawing.Point(110, 58)
        Me.itemdesc.Name = "itemdesc"
        Me.itemdesc.Size = New System.Drawing.Size(406, 20)
        Me.itemdesc.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Brand"
        '
        'branddesc
        '
        Me.branddesc.Location = New System.Drawing.Point(110, 84)
        Me.branddesc.Name = "branddesc"
        Me.branddesc.Size = New System.Drawing.Size(300, 21)
        Me.branddesc.TabIndex = 18
        '
        'brandcode
        '
        Me.brandcode.Location = New System.Drawing.Point(416, 84)
        Me.brandcode.Name = "brandcode"
        Me.brandcode.Size = New System.Drawing.Size(100, 20)
        Me.brandcode.TabIndex = 19
        Me.brandcode.ReadOnly = True
        Me.brandcode.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Category"
        '
        'catedesc
        '
        Me.catedesc.Location = New System.Drawing.Point(110, 110)
        Me.catedesc.Name = "catedesc"
        Me.catedesc.Size = New System.Drawing.Size(300, 21)
        Me.catedesc.TabIndex = 20
        '
        'catecode
        '
        Me.catecode.Location = New System.Drawing.Point(416, 110)
        Me.catecode.Name = "catecode"
        Me.catecode.Size = New System.Drawing.Size(100, 20)
        Me.catecode.TabIndex = 21
        Me.catecode.ReadOnly = True
        Me.catecode.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Item Type"
        '
        'itemtypedesc
        '
        Me.itemtypedesc.Location = New System.Drawing.Point(110, 136)
        Me.itemtypedesc.Name = "itemtypedesc"
        Me.itemtypedesc.Size = New System.Drawing.Size(300, 21)
        Me.itemtypedesc.TabIndex = 22
        '
        'itemtypecode
        '
        Me.itemtypecode.Location = New System.Drawing.Point(416, 136)
        Me.itemtypecode.Name = "itemtypecode"
        Me.itemtypecode.Size = New System.Drawing.Size(100, 20)
        Me.itemtypecode.TabIndex = 23
        Me.itemtypecode.ReadOnly = True
        Me.itemtypecode.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Packing Unit"
        '
        'pkngunit
        '
        Me.pkngunit.Location = New System.Drawing.Point(110, 162)
        Me.pkngunit.Name = "pkngunit"
        Me.pkngunit.Size = New System.Drawing.Size(100, 21)
        Me.pkngunit.TabIndex = 24
        '
        'txtpacksize
        '
        Me.txtpacksize.AutoSize = True
        Me.txtpacksize.Location = New System.Drawing.Point(220, 165)
        Me.txtpacksize.Name = "txtpacksize"
        Me.txtpacksize.Text = "Pack Size"
        '
        'packsize
        '
        Me.packsize.Location = New System.Drawing.Point(300, 162)
        Me.packsize.Name = "packsize"
        Me.packsize.Size = New System.Drawing.Size(60, 20)
        Me.packsize.TabIndex = 25
        '
        'txtwtpunit
        '
        Me.txtwtpunit.AutoSize = True
        Me.txtwtpunit.Location = New System.Drawing.Point(370, 165)
        Me.txtwtpunit.Name = "txtwtpunit"
        Me.txtwtpunit.Text = "Wt/Unit"
        '
        'mtrspctn
        '
        Me.mtrspctn.Location = New System.Drawing.Point(446, 162)
        Me.mtrspctn.Name = "mtrspctn"
        Me.mtrspctn.Size = New System.Drawing.Size(70, 20)
        Me.mtrspctn.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 191)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Min. Stock"
        '
        'minstock
        '
        Me.minstock.Location = New System.Drawing.Point(110, 188)
        Me.minstock.Name = "minstock"
        Me.minstock.Size = New System.Drawing.Size(100, 20)
        Me.minstock.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(220, 191)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Max. Stock"
        '
        'maxstock
        '
        Me.maxstock.Location = New System.Drawing.Point(300, 188)
        Me.maxstock.Name = "maxstock"
        Me.maxstock.Size = New System.Drawing.Size(60, 20)
        Me.maxstock.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(370, 191)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Reorder"
        '
        'reordlevel
        '
        Me.reordlevel.Location = New System.Drawing.Point(446, 188)
        Me.reordlevel.Name = "reordlevel"
        Me.reordlevel.Size = New System.Drawing.Size(70, 20)
        Me.reordlevel.TabIndex = 29
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 217)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Unit Weight"
        '
        'unitwt
        '
        Me.unitwt.Location = New System.Drawing.Point(110, 214)
        Me.unitwt.Name = "unitwt"
        Me.unitwt.Size = New System.Drawing.Size(100, 20)
        Me.unitwt.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(220, 217)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Width"
        '
        'unitwidth
        '
        Me.unitwidth.Location = New System.Drawing.Point(300, 214)
        Me.unitwidth.Name = "unitwidth"
        Me.unitwidth.Size = New System.Drawing.Size(60, 20)
        Me.unitwidth.TabIndex = 31
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(370, 217)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Length"
        '
        'unitlength
        '
        Me.unitlength.Location = New System.Drawing.Point(446, 214)
        Me.unitlength.Name = "unitlength"
        Me.unitlength.Size = New System.Drawing.Size(70, 20)
        Me.unitlength.TabIndex = 32
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 243)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "HS Code"
        '
        'hscode
        '
        Me.hscode.Location = New System.Drawing.Point(110, 240)
        Me.hscode.Name = "hscode"
        Me.hscode.Size = New System.Drawing.Size(100, 20)
        Me.hscode.TabIndex = 33
        '
        'h_hscode
        '
        Me.h_hscode.Location = New System.Drawing.Point(212, 239)
        Me.h_hscode.Name = "h_hscode"
        Me.h_hscode.Size = New System.Drawing.Size(28, 22)
        Me.h_hscode.TabIndex = 34
        Me.h_hscode.Text = "..."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(250, 243)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Cost Rate"
        '
        'propcostrate
        '
        Me.propcostrate.Location = New System.Drawing.Point(330, 240)
        Me.propcostrate.Name = "propcostrate"
        Me.propcostrate.Size = New System.Drawing.Size(100, 20)
        Me.propcostrate.TabIndex = 35
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 269)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Ref. Item Code"
        '
        'refitemcode
        '
        Me.refitemcode.Location = New System.Drawing.Point(110, 266)
        Me.refitemcode.Name = "refitemcode"
        Me.refitemcode.Size = New System.Drawing.Size(150, 20)
        Me.refitemcode.TabIndex = 36
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 294)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(516, 130)
        Me.DataGridView2.TabIndex = 37
        '
        'picturepanel
        '
        Me.picturepanel.Controls.Add(Me.itempict)
        Me.picturepanel.Controls.Add(Me.PictPick)
        Me.picturepanel.Controls.Add(Me.PictPaste)
        Me.picturepanel.Controls.Add(Me.PictDownload)
        Me.picturepanel.Controls.Add(Me.PictClear)
        Me.picturepanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picturepanel.Location = New System.Drawing.Point(6, 430)
        Me.picturepanel.Name = "picturepanel"
        Me.picturepanel.Size = New System.Drawing.Size(516, 162)
        Me.picturepanel.TabIndex = 38
        '
        'itempict
        '
        Me.itempict.Location = New System.Drawing.Point(0, 0)
        Me.itempict.Name = "itempict"
        Me.itempict.Size = New System.Drawing.Size(400, 160)
        Me.itempict.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.itempict.TabIndex = 39
        Me.itempict.TabStop = False
        '
        'PictPick
        '
        Me.PictPick.Location = New System.Drawing.Point(410, 4)
        Me.PictPick.Name = "PictPick"
        Me.PictPick.Size = New System.Drawing.Size(98, 25)
        Me.PictPick.TabIndex = 40
        Me.PictPick.Text = "&Pick"
        '
        'PictPaste
        '
        Me.PictPaste.Location = New System.Drawing.Point(410, 42)
        Me.PictPaste.Name = "PictPaste"
        Me.PictPaste.Size = New System.Drawing.Size(98, 25)
        Me.PictPaste.TabIndex = 41
        Me.PictPaste.Text = "P&aste"
        '
        'PictDownload
        '
        Me.PictDownload.Location = New System.Drawing.Point(410, 80)
        Me.PictDownload.Name = "PictDownload"
        Me.PictDownload.Size = New System.Drawing.Size(98, 25)
        Me.PictDownload.TabIndex = 42
        Me.PictDownload.Text = "Do&wnload"
        '
        'PictClear
        '
        Me.PictClear.Location = New System.Drawing.Point(410, 118)
        Me.PictClear.Name = "PictClear"
        Me.PictClear.Size = New System.Drawing.Size(98, 25)
        Me.PictClear.TabIndex = 43
        Me.PictClear.Text = "&Clear"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdNew)
        Me.Panel1.Controls.Add(Me.cmdEdt)
        Me.Panel1.Controls.Add(Me.cmdSav)
        Me.Panel1.Controls.Add(Me.cmdRev)
        Me.Panel1.Controls.Add(Me.cmdDel)
        Me.Panel1.Controls.Add(Me.cmdExt)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(0, 624)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 44)
        Me.Panel1.TabIndex = 44
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(8, 8)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 28)
        Me.cmdNew.TabIndex = 45
        Me.cmdNew.Text = "&New"
        '
        'cmdEdt
        '
        Me.cmdEdt.Location = New System.Drawing.Point(118, 8)
        Me.cmdEdt.Name = "cmdEdt"
        Me.cmdEdt.Size = New System.Drawing.Size(100, 28)
        Me.cmdEdt.TabIndex = 46
        Me.cmdEdt.Text = "&Edit"
        '
        'cmdSav
        '
        Me.cmdSav.Location = New System.Drawing.Point(228, 8)
        Me.cmdSav.Name = "cmdSav"
        Me.cmdSav.Size = New System.Drawing.Size(100, 28)
        Me.cmdSav.TabIndex = 47
        Me.cmdSav.Text = "&Save"
        '
        'cmdRev
        '
        Me.cmdRev.Location = New System.Drawing.Point(338, 8)
        Me.cmdRev.Name = "cmdRev"
        Me.cmdRev.Size = New System.Drawing.Size(100, 28)
        Me.cmdRev.TabIndex = 48
        Me.cmdRev.Text = "&Revert"
        '
        'cmdDel
        '
        Me.cmdDel.Location = New System.Drawing.Point(448, 8)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(100, 28)
        Me.cmdDel.TabIndex = 49
        Me.cmdDel.Text = "&Delete"
        '
        'cmdExt
        '
        Me.cmdExt.Location = New System.Drawing.Point(558, 8)
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(100, 28)
        Me.cmdExt.TabIndex = 50
        Me.cmdExt.Text = "E&xit"
        '
        'ICItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 668)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Cntr)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "ICItems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Items"
        Me.Panel1.ResumeLayout(False)
        Me.picturepanel.ResumeLayout(False)
        Me.Cntr.ResumeLayout(False)
        Me.Cntr.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        CType(Me.GridFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itempict, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BranchLocationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UsersManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserAccountsRestrictionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ctrlcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctrldesc As System.Windows.Forms.ComboBox
    Friend WithEvents findbrand As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents finditem As System.Windows.Forms.TextBox
    Friend WithEvents Find_Now As System.Windows.Forms.Button
    Friend WithEvents FindStr As System.Windows.Forms.TextBox
    Friend WithEvents GridFind As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdExt As System.Windows.Forms.Button
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cmdRev As System.Windows.Forms.Button
    Friend WithEvents cmdEdt As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdSav As System.Windows.Forms.Button
    Friend WithEvents Cntr As System.Windows.Forms.Panel
    Friend WithEvents picturepanel As System.Windows.Forms.Panel
    Friend WithEvents PictPick As System.Windows.Forms.Button
    Friend WithEvents PictPaste As System.Windows.Forms.Button
    Friend WithEvents itempict As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents itemid As System.Windows.Forms.TextBox
    Friend WithEvents brandcode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents branddesc As System.Windows.Forms.ComboBox
    Friend WithEvents Inactive As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents itemdesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents itemcode As System.Windows.Forms.TextBox
    Friend WithEvents inactuser As System.Windows.Forms.TextBox
    Friend WithEvents inactdttm As System.Windows.Forms.TextBox
    Friend WithEvents catecode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents catedesc As System.Windows.Forms.ComboBox
    Friend WithEvents txtwtpunit As System.Windows.Forms.Label
    Friend WithEvents mtrspctn As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pkngunit As System.Windows.Forms.ComboBox
    Friend WithEvents txtpacksize As System.Windows.Forms.Label
    Friend WithEvents packsize As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents minstock As System.Windows.Forms.TextBox
    Friend WithEvents PictDownload As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictClear As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents reordlevel As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents maxstock As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
