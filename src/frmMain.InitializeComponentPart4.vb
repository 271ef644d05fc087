Option Strict Off
Option Explicit On 

Imports System.Management

Imports Xam12P_S.clsCommon

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PanelMidBtm.Controls.Add(Me.PanelWel)
        Me.PanelMidBtm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMidBtm.Location = New System.Drawing.Point(0, 442)
        Me.PanelMidBtm.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelMidBtm.Name = "PanelMidBtm"
        Me.PanelMidBtm.Size = New System.Drawing.Size(424, 199)
        Me.PanelMidBtm.TabIndex = 2
        Me.dgWel.AllowDrop = True
        Me.dgWel.AllowSorting = False
        Me.dgWel.CaptionBackColor = System.Drawing.SystemColors.AppWorkspace
        Me.dgWel.ContextMenu = Me.ContextMenu_Tray
        Me.dgWel.DataMember = ""
        Me.dgWel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgWel.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgWel.Location = New System.Drawing.Point(0, 24)
        Me.dgWel.Name = "dgWel"
        Me.dgWel.ReadOnly = True
        Me.dgWel.Size = New System.Drawing.Size(424, 175)
        Me.dgWel.TabIndex = 1
        Me.ContextMenu_Tray.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.conMenuTray_TrayDel, Me.conMenuTray_PDF, Me.conMenuTray_Text, Me.conMenuTray_WpTan, Me.conMenuTray_WpAll, Me.conMenuTray_AllCheckOn, Me.conMenuTray_AllCheckOff})
        Me.conMenuTray_TrayDel.Index = 0
        Me.conMenuTray_TrayDel.Text = "トレイから削除(&D)"
        Me.conMenuTray_TrayDel.Visible = False
        Me.conMenuTray_PDF.Index = 1
        Me.conMenuTray_PDF.Text = "PDF表示(&P)"
        Me.conMenuTray_Text.Index = 2
        Me.conMenuTray_Text.Text = "テキスト表示(&T)"
        Me.conMenuTray_WpTan.Index = 3
        Me.conMenuTray_WpTan.Text = "ワープロ単問表示(&S)"
        Me.conMenuTray_WpAll.Index = 4
        Me.conMenuTray_WpAll.Text = "ワープロ全問表示(&A)"
        Me.conMenuTray_AllCheckOn.Index = 5
        Me.conMenuTray_AllCheckOn.Text = "すべてチェックオン"
        Me.conMenuTray_AllCheckOff.Index = 6
        Me.conMenuTray_AllCheckOff.Text = "すべてチェックオフ"
        Me.PanelWel.BackgroundImage = CType(resources.GetObject("PanelWel.BackgroundImage"), System.Drawing.Image)
        Me.PanelWel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelWel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelWel.Controls.Add(Me.PictureBox1)
        Me.PanelWel.Controls.Add(Me.btnUp)
        Me.PanelWel.Controls.Add(Me.btnDown)
        Me.PanelWel.Controls.Add(Me.btnMakeTest)
        Me.PanelWel.Controls.Add(Me.btnClearAll)
        Me.PanelWel.Controls.Add(Me.txtDummy)
        Me.PanelWel.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelWel.Location = New System.Drawing.Point(0, 0)
        Me.PanelWel.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelWel.Name = "PanelWel"
        Me.PanelWel.Size = New System.Drawing.Size(424, 24)
        Me.PanelWel.TabIndex = 0
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(8, 1)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 18)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.BackgroundImage = CType(resources.GetObject("btnUp.BackgroundImage"), System.Drawing.Image)
        Me.btnUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp.Location = New System.Drawing.Point(220, 0)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(20, 20)
        Me.btnUp.TabIndex = 0
        Me.btnUp.UseVisualStyleBackColor = False
        Me.btnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDown.BackgroundImage = CType(resources.GetObject("btnDown.BackgroundImage"), System.Drawing.Image)
        Me.btnDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDown.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown.Location = New System.Drawing.Point(240, 0)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(20, 20)
        Me.btnDown.TabIndex = 1
        Me.btnDown.UseVisualStyleBackColor = False
        Me.btnMakeTest.BackColor = System.Drawing.Color.Transparent
        Me.btnMakeTest.BackgroundImage = CType(resources.GetObject("btnMakeTest.BackgroundImage"), System.Drawing.Image)
        Me.btnMakeTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMakeTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMakeTest.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMakeTest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMakeTest.Location = New System.Drawing.Point(260, 0)
        Me.btnMakeTest.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMakeTest.Name = "btnMakeTest"
        Me.btnMakeTest.Size = New System.Drawing.Size(80, 20)
        Me.btnMakeTest.TabIndex = 2
        Me.btnMakeTest.UseVisualStyleBackColor = False
        Me.btnClearAll.BackColor = System.Drawing.Color.Transparent
        Me.btnClearAll.BackgroundImage = CType(resources.GetObject("btnClearAll.BackgroundImage"), System.Drawing.Image)
        Me.btnClearAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClearAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearAll.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClearAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClearAll.Location = New System.Drawing.Point(340, 0)
        Me.btnClearAll.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(80, 20)
        Me.btnClearAll.TabIndex = 3
        Me.btnClearAll.UseVisualStyleBackColor = False
        Me.txtDummy.Location = New System.Drawing.Point(64, 136)
        Me.txtDummy.Name = "txtDummy"
        Me.txtDummy.Size = New System.Drawing.Size(0, 19)
        Me.txtDummy.TabIndex = 4
        Me.splMidMid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splMidMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.splMidMid.Location = New System.Drawing.Point(0, 440)
        Me.splMidMid.Name = "splMidMid"
        Me.splMidMid.Size = New System.Drawing.Size(424, 2)
        Me.splMidMid.TabIndex = 1
        Me.splMidMid.TabStop = False
        Me.PanelMidTop.Controls.Add(Me.dgResult)
        Me.PanelMidTop.Controls.Add(Me.PanelRecord)
        Me.PanelMidTop.Controls.Add(Me.PanelResult)
        Me.PanelMidTop.Controls.Add(Me.PanelSearchTreeBase)
        Me.PanelMidTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMidTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelMidTop.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelMidTop.Name = "PanelMidTop"
        Me.PanelMidTop.Size = New System.Drawing.Size(424, 440)
        Me.PanelMidTop.TabIndex = 0
        Me.dgResult.ContextMenu = Me.ContextMenu_Result
        Me.dgResult.DataMember = ""
        Me.dgResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgResult.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgResult.Location = New System.Drawing.Point(0, 75)
        Me.dgResult.Name = "dgResult"
        Me.dgResult.ReadOnly = True
        Me.dgResult.Size = New System.Drawing.Size(424, 341)
        Me.dgResult.TabIndex = 1
        Me.ContextMenu_Result.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.conMenuResult_TrayIn, Me.conMenuResult_CheckOn, Me.conMenuResult_CheckOff, Me.conMenuResult_PDF, Me.conMenuResult_Text, Me.conMenuResult_WpTan, Me.conMenuResult_WpAll, Me.conMenuResult_AllCheckOn, Me.conMenuResult_AllCheckOff})
        Me.conMenuResult_TrayIn.Index = 0
        Me.conMenuResult_TrayIn.Text = "トレイに入れる(&I)"
        Me.conMenuResult_CheckOn.Index = 1
        Me.conMenuResult_CheckOn.Text = "チェックオン(&N)"
        Me.conMenuResult_CheckOff.Index = 2
        Me.conMenuResult_CheckOff.Text = "チェックオフ(&F)"
        Me.conMenuResult_PDF.Index = 3
        Me.conMenuResult_PDF.Text = "PDF表示(&P)"
        Me.conMenuResult_Text.Index = 4
        Me.conMenuResult_Text.Text = "テキスト表示(&T)"
        Me.conMenuResult_WpTan.Index = 5
        Me.conMenuResult_WpTan.Text = "ワープロ単問表示(&S)"
        Me.conMenuResult_WpAll.Index = 6
        Me.conMenuResult_WpAll.Text = "ワープロ全問表示(&A)"
        Me.conMenuResult_AllCheckOn.Index = 7
        Me.conMenuResult_AllCheckOn.Text = "すべてチェックオン"
        Me.conMenuResult_AllCheckOff.Index = 8
        Me.conMenuResult_AllCheckOff.Text = "すべてチェックオフ"
        Me.PanelRecord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelRecord.Controls.Add(Me.lblMaxRecCount)
        Me.PanelRecord.Controls.Add(Me.Label1)
        Me.PanelRecord.Controls.Add(Me.btnLast)
        Me.PanelRecord.Controls.Add(Me.btnNext)
        Me.PanelRecord.Controls.Add(Me.txtRecCount)
        Me.PanelRecord.Controls.Add(Me.btnMovePre)
        Me.PanelRecord.Controls.Add(Me.btnMoveFirst)
        Me.PanelRecord.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelRecord.Location = New System.Drawing.Point(0, 416)
        Me.PanelRecord.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelRecord.Name = "PanelRecord"
        Me.PanelRecord.Size = New System.Drawing.Size(424, 24)
        Me.PanelRecord.TabIndex = 3
        Me.lblMaxRecCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMaxRecCount.Location = New System.Drawing.Point(180, 0)
        Me.lblMaxRecCount.Name = "lblMaxRecCount"
        Me.lblMaxRecCount.Size = New System.Drawing.Size(48, 20)
        Me.lblMaxRecCount.TabIndex = 6
        Me.lblMaxRecCount.Text = "14000"
        Me.lblMaxRecCount.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(160, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = " / "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLast.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnLast.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLast.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLast.Location = New System.Drawing.Point(135, 0)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(25, 20)
        Me.btnLast.TabIndex = 4
        Me.btnLast.Text = ">>"
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.Location = New System.Drawing.Point(110, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(25, 20)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = ">"
        Me.txtRecCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtRecCount.Location = New System.Drawing.Point(50, 0)
        Me.txtRecCount.Name = "txtRecCount"
        Me.txtRecCount.ReadOnly = True
        Me.txtRecCount.Size = New System.Drawing.Size(60, 19)
        Me.txtRecCount.TabIndex = 2
        Me.txtRecCount.Text = "38"
        Me.txtRecCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.btnMovePre.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnMovePre.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMovePre.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMovePre.Location = New System.Drawing.Point(25, 0)
        Me.btnMovePre.Name = "btnMovePre"
        Me.btnMovePre.Size = New System.Drawing.Size(25, 20)
        Me.btnMovePre.TabIndex = 1
        Me.btnMovePre.Text = "<"
        Me.btnMoveFirst.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnMoveFirst.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMoveFirst.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(0, 0)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(25, 20)
        Me.btnMoveFirst.TabIndex = 0
        Me.btnMoveFirst.Text = "<<"
        Me.PanelResult.BackgroundImage = CType(resources.GetObject("PanelResult.BackgroundImage"), System.Drawing.Image)
        Me.PanelResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult.Controls.Add(Me.btnExpResult)
        Me.PanelResult.Controls.Add(Me.PictureBox2)
        Me.PanelResult.Controls.Add(Me.btnPutTray)
        Me.PanelResult.Controls.Add(Me.btnAllChecked)
        Me.PanelResult.Controls.Add(Me.btnAllUnChecked)
        Me.PanelResult.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelResult.Location = New System.Drawing.Point(0, 51)
        Me.PanelResult.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelResult.Name = "PanelResult"
        Me.PanelResult.Size = New System.Drawing.Size(424, 24)
        Me.PanelResult.TabIndex = 0
        Me.btnExpResult.BackColor = System.Drawing.Color.Transparent
        Me.btnExpResult.BackgroundImage = CType(resources.GetObject("btnExpResult.BackgroundImage"), System.Drawing.Image)
        Me.btnExpResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpResult.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExpResult.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExpResult.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExpResult.ForeColor = System.Drawing.Color.Black
        Me.btnExpResult.Location = New System.Drawing.Point(140, 0)
        Me.btnExpResult.Margin = New System.Windows.Forms.Padding(2)
        Me.btnExpResult.Name = "btnExpResult"
        Me.btnExpResult.Size = New System.Drawing.Size(40, 20)
        Me.btnExpResult.TabIndex = 0
        Me.btnExpResult.UseVisualStyleBackColor = False
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(8, 1)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(84, 18)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        Me.btnPutTray.BackColor = System.Drawing.Color.Transparent
        Me.btnPutTray.BackgroundImage = CType(resources.GetObject("btnPutTray.BackgroundImage"), System.Drawing.Image)
        Me.btnPutTray.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPutTray.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPutTray.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPutTray.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPutTray.ForeColor = System.Drawing.Color.Black
        Me.btnPutTray.Location = New System.Drawing.Point(180, 0)
        Me.btnPutTray.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPutTray.Name = "btnPutTray"
        Me.btnPutTray.Size = New System.Drawing.Size(80, 20)
        Me.btnPutTray.TabIndex = 1
        Me.btnPutTray.UseVisualStyleBackColor = False
        Me.btnAllChecked.BackColor = System.Drawing.Color.Transparent
        Me.btnAllChecked.BackgroundImage = CType(resources.GetObject("btnAllChecked.BackgroundImage"), System.Drawing.Image)
        Me.btnAllChecked.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAllChecked.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAllChecked.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAllChecked.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAllChecked.Location = New System.Drawing.Point(260, 0)
        Me.btnAllChecked.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAllChecked.Name = "btnAllChecked"
        Me.btnAllChecked.Size = New System.Drawing.Size(80, 20)
        Me.btnAllChecked.TabIndex = 2
        Me.btnAllChecked.UseVisualStyleBackColor = False
        Me.btnAllUnChecked.BackColor = System.Drawing.Color.Transparent
        Me.btnAllUnChecked.BackgroundImage = CType(resources.GetObject("btnAllUnChecked.BackgroundImage"), System.Drawing.Image)
        Me.btnAllUnChecked.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAllUnChecked.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAllUnChecked.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAllUnChecked.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAllUnChecked.Location = New System.Drawing.Point(340, 0)
        Me.btnAllUnChecked.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAllUnChecked.Name = "btnAllUnChecked"
        Me.btnAllUnChecked.Size = New System.Drawing.Size(80, 20)
        Me.btnAllUnChecked.TabIndex = 3
        Me.btnAllUnChecked.UseVisualStyleBackColor = False
        Me.PanelSearchTreeBase.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSearchTreeBase.Controls.Add(Me.PanelSTBottom)
        Me.PanelSearchTreeBase.Controls.Add(Me.PictureBox3)
        Me.PanelSearchTreeBase.Controls.Add(Me.PanelSTTop)
        Me.PanelSearchTreeBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSearchTreeBase.Location = New System.Drawing.Point(0, 0)
        Me.PanelSearchTreeBase.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelSearchTreeBase.Name = "PanelSearchTreeBase"
        Me.PanelSearchTreeBase.Size = New System.Drawing.Size(424, 51)
        Me.PanelSearchTreeBase.TabIndex = 0
        Me.PanelSTBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSTBottom.Controls.Add(Me.grdSearchTree)
        Me.PanelSTBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSTBottom.Location = New System.Drawing.Point(0, 24)
        Me.PanelSTBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelSTBottom.Name = "PanelSTBottom"
        Me.PanelSTBottom.Size = New System.Drawing.Size(424, 27)
        Me.PanelSTBottom.TabIndex = 13
        Me.grdSearchTree.AllowNavigation = False
        Me.grdSearchTree.AllowSorting = False
        Me.grdSearchTree.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdSearchTree.CaptionVisible = False
        Me.grdSearchTree.DataMember = ""
        Me.grdSearchTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSearchTree.FlatMode = True
        Me.grdSearchTree.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdSearchTree.HeaderBackColor = System.Drawing.SystemColors.Window
        Me.grdSearchTree.HeaderFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grdSearchTree.HeaderForeColor = System.Drawing.SystemColors.WindowText
        Me.grdSearchTree.Location = New System.Drawing.Point(0, 0)
        Me.grdSearchTree.Name = "grdSearchTree"
        Me.grdSearchTree.ParentRowsVisible = False
        Me.grdSearchTree.ReadOnly = True
        Me.grdSearchTree.RowHeadersVisible = False
        Me.grdSearchTree.Size = New System.Drawing.Size(420, 23)
        Me.grdSearchTree.TabIndex = 0
        Me.grdSearchTree.TabStop = False
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(8, 3)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(84, 18)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        Me.PanelSTTop.BackgroundImage = CType(resources.GetObject("PanelSTTop.BackgroundImage"), System.Drawing.Image)
        Me.PanelSTTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelSTTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSTTop.Controls.Add(Me.btnJKBack)
        Me.PanelSTTop.Controls.Add(Me.btnJKForward)
        Me.PanelSTTop.Controls.Add(Me.btnClearJoken)
        Me.PanelSTTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSTTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelSTTop.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelSTTop.Name = "PanelSTTop"
        Me.PanelSTTop.Size = New System.Drawing.Size(424, 24)
        Me.PanelSTTop.TabIndex = 0
        Me.btnJKBack.BackColor = System.Drawing.Color.Transparent
        Me.btnJKBack.BackgroundImage = CType(resources.GetObject("btnJKBack.BackgroundImage"), System.Drawing.Image)
        Me.btnJKBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJKBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKBack.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnJKBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnJKBack.Location = New System.Drawing.Point(300, 0)
        Me.btnJKBack.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJKBack.Name = "btnJKBack"
        Me.btnJKBack.Size = New System.Drawing.Size(20, 20)
        Me.btnJKBack.TabIndex = 0
        Me.btnJKBack.UseVisualStyleBackColor = False
        Me.btnJKForward.BackColor = System.Drawing.Color.Transparent
        Me.btnJKForward.BackgroundImage = CType(resources.GetObject("btnJKForward.BackgroundImage"), System.Drawing.Image)
        Me.btnJKForward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJKForward.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKForward.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnJKForward.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnJKForward.Location = New System.Drawing.Point(320, 0)
        Me.btnJKForward.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJKForward.Name = "btnJKForward"
        Me.btnJKForward.Size = New System.Drawing.Size(20, 20)
        Me.btnJKForward.TabIndex = 1
        Me.btnJKForward.UseVisualStyleBackColor = False
        Me.btnClearJoken.BackColor = System.Drawing.Color.Transparent
        Me.btnClearJoken.BackgroundImage = CType(resources.GetObject("btnClearJoken.BackgroundImage"), System.Drawing.Image)
        Me.btnClearJoken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClearJoken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearJoken.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClearJoken.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClearJoken.Location = New System.Drawing.Point(340, 0)
        Me.btnClearJoken.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearJoken.Name = "btnClearJoken"
        Me.btnClearJoken.Size = New System.Drawing.Size(80, 20)
        Me.btnClearJoken.TabIndex = 2
        Me.btnClearJoken.UseVisualStyleBackColor = False
        Me.Timer1.Interval = 500.0R
        Me.Timer1.SynchronizingObject = Me
        Me.PanelPreviewControl.Controls.Add(Me.btnPreviewControl)
        Me.PanelPreviewControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelPreviewControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelPreviewControl.Location = New System.Drawing.Point(640, 0)
        Me.PanelPreviewControl.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelPreviewControl.Name = "PanelPreviewControl"
        Me.PanelPreviewControl.Size = New System.Drawing.Size(12, 641)
        Me.PanelPreviewControl.TabIndex = 1
        Me.btnPreviewControl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPreviewControl.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewControl.FlatAppearance.BorderSize = 0
        Me.btnPreviewControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewControl.ImageList = Me.imgPreviewControl
        Me.btnPreviewControl.Location = New System.Drawing.Point(0, 166)
        Me.btnPreviewControl.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPreviewControl.Name = "btnPreviewControl"
        Me.btnPreviewControl.Size = New System.Drawing.Size(10, 50)
        Me.btnPreviewControl.TabIndex = 0
        Me.btnPreviewControl.UseVisualStyleBackColor = False
        Me.imgPreviewControl.ImageStream = CType(resources.GetObject("imgPreviewControl.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPreviewControl.TransparentColor = System.Drawing.Color.Transparent
        Me.imgPreviewControl.Images.SetKeyName(0, "")
        Me.imgPreviewControl.Images.SetKeyName(1, "")
        Me.imgPreviewControl.Images.SetKeyName(2, "")
        Me.imgPreviewControl.Images.SetKeyName(3, "")
        Me.imgListenSound.ImageStream = CType(resources.GetObject("imgListenSound.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListenSound.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListenSound.Images.SetKeyName(0, "")
        Me.imgListenSound.Images.SetKeyName(1, "")
        Me.imgShowPDF.ImageStream = CType(resources.GetObject("imgShowPDF.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgShowPDF.TransparentColor = System.Drawing.Color.Transparent
        Me.imgShowPDF.Images.SetKeyName(0, "")
        Me.imgShowPDF.Images.SetKeyName(1, "")
        Me.imgShowText.ImageStream = CType(resources.GetObject("imgShowText.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgShowText.TransparentColor = System.Drawing.Color.Transparent
        Me.imgShowText.Images.SetKeyName(0, "")
        Me.imgShowText.Images.SetKeyName(1, "")
        Me.imgShowWpAppAll.ImageStream = CType(resources.GetObject("imgShowWpAppAll.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgShowWpAppAll.TransparentColor = System.Drawing.Color.Transparent
        Me.imgShowWpAppAll.Images.SetKeyName(0, "")
        Me.imgShowWpAppAll.Images.SetKeyName(1, "")
        Me.imgShowWpApp.ImageStream = CType(resources.GetObject("imgShowWpApp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgShowWpApp.TransparentColor = System.Drawing.Color.Transparent
        Me.imgShowWpApp.Images.SetKeyName(0, "")
        Me.imgShowWpApp.Images.SetKeyName(1, "")
        Me.imgShowWpAppAns.ImageStream = CType(resources.GetObject("imgShowWpAppAns.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgShowWpAppAns.TransparentColor = System.Drawing.Color.Transparent
        Me.imgShowWpAppAns.Images.SetKeyName(0, "")
        Me.imgShowWpAppAns.Images.SetKeyName(1, "")
        Me.imgLockText.ImageStream = CType(resources.GetObject("imgLockText.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLockText.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLockText.Images.SetKeyName(0, "")
        Me.imgLockText.Images.SetKeyName(1, "")
        Me.imgSizeKaniHyouji.ImageStream = CType(resources.GetObject("imgSizeKaniHyouji.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSizeKaniHyouji.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSizeKaniHyouji.Images.SetKeyName(0, "")
        Me.imgSizeKaniHyouji.Images.SetKeyName(1, "")
        Me.imgShowInfo.ImageStream = CType(resources.GetObject("imgShowInfo.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgShowInfo.TransparentColor = System.Drawing.Color.Transparent
        Me.imgShowInfo.Images.SetKeyName(0, "")
        Me.imgShowInfo.Images.SetKeyName(1, "")
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 653)
        Me.Controls.Add(Me.PanelMid)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelPreviewControl)
        Me.Controls.Add(Me.PanelToolBar)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.StatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.Text = "Xam20xx 科目"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelToolBar.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        Me.PanelLeftBtm.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelHistoryControl.ResumeLayout(False)
        Me.PanelLeftBaseMid.ResumeLayout(False)
        Me.PanelLeftBaseMid.PerformLayout()
        Me.TabCtrKensakuJoken.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBoxSlctKamoku.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.PanelLeftTop.ResumeLayout(False)
        Me.gboxListJunjo.ResumeLayout(False)
        Me.gboxKensakuTaisyou.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRight.ResumeLayout(False)
        Me.PanelRightBtm.ResumeLayout(False)
        Me.PanelRightBtm.PerformLayout()
        Me.TabCtrPreview.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.ContextMenu_KaniHyouji.ResumeLayout(False)
        Me.PanelRightTop.ResumeLayout(False)
        Me.PanelMid.ResumeLayout(False)
        Me.PanelMidBtm.ResumeLayout(False)
        CType(Me.dgWel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWel.ResumeLayout(False)
        Me.PanelWel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMidTop.ResumeLayout(False)
        CType(Me.dgResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRecord.ResumeLayout(False)
        Me.PanelRecord.PerformLayout()
        Me.PanelResult.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSearchTreeBase.ResumeLayout(False)
        Me.PanelSTBottom.ResumeLayout(False)
        CType(Me.grdSearchTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSTTop.ResumeLayout(False)
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPreviewControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
