Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices 'DllImportで必要
Imports System.Math
Imports System.Management
Imports Microsoft.Win32
Imports System.Drawing
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        '
        'chkJKNendo2009
        '
        Me.chkJKNendo2009.Text = "2009年"
        '
        'chkJKNendo2008
        '
        Me.chkJKNendo2008.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2008.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2008.Location = New System.Drawing.Point(46, 75)
        Me.chkJKNendo2008.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2008.Name = "chkJKNendo2008"
        Me.chkJKNendo2008.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2008.TabIndex = 5
        Me.chkJKNendo2008.Text = "2008年"
        '
        'chkJKNendo2007
        '
        Me.chkJKNendo2007.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2007.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2007.Location = New System.Drawing.Point(46, 91)
        Me.chkJKNendo2007.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2007.Name = "chkJKNendo2007"
        Me.chkJKNendo2007.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2007.TabIndex = 6
        Me.chkJKNendo2007.Text = "2007年"
        '
        'chkJKNendo2006
        '
        Me.chkJKNendo2006.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2006.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2006.Location = New System.Drawing.Point(46, 107)
        Me.chkJKNendo2006.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2006.Name = "chkJKNendo2006"
        Me.chkJKNendo2006.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2006.TabIndex = 7
        Me.chkJKNendo2006.Text = "2006年"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(0, 157)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 1)
        Me.Panel1.TabIndex = 25
        '
        'btnJKNendo2010
        '
        Me.btnJKNendo2010.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2010.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2010.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2010.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2010.Location = New System.Drawing.Point(6, 32)
        Me.btnJKNendo2010.Name = "btnJKNendo2010"
        Me.btnJKNendo2010.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2010.TabIndex = 2
        Me.btnJKNendo2010.Text = "10"
        Me.btnJKNendo2010.UseVisualStyleBackColor = False
        Me.btnJKNendo2010.Visible = False
        '
        'btnJKNendo2009
        '
        Me.btnJKNendo2009.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2009.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2009.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2009.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2009.Location = New System.Drawing.Point(6, 52)
        Me.btnJKNendo2009.Name = "btnJKNendo2009"
        Me.btnJKNendo2009.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2009.TabIndex = 4
        Me.btnJKNendo2009.Text = "09"
        Me.btnJKNendo2009.UseVisualStyleBackColor = False
        Me.btnJKNendo2009.Visible = False
        '
        'btnJKNendo2008
        '
        Me.btnJKNendo2008.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2008.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2008.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2008.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2008.Location = New System.Drawing.Point(6, 72)
        Me.btnJKNendo2008.Name = "btnJKNendo2008"
        Me.btnJKNendo2008.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2008.TabIndex = 6
        Me.btnJKNendo2008.Text = "08"
        Me.btnJKNendo2008.UseVisualStyleBackColor = False
        Me.btnJKNendo2008.Visible = False
        '
        'btnJKNendo2007
        '
        Me.btnJKNendo2007.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2007.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2007.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2007.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2007.Location = New System.Drawing.Point(6, 92)
        Me.btnJKNendo2007.Name = "btnJKNendo2007"
        Me.btnJKNendo2007.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2007.TabIndex = 8
        Me.btnJKNendo2007.Text = "07"
        Me.btnJKNendo2007.UseVisualStyleBackColor = False
        Me.btnJKNendo2007.Visible = False
        '
        'btnJKNendo2006
        '
        Me.btnJKNendo2006.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2006.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2006.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2006.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2006.Location = New System.Drawing.Point(6, 112)
        Me.btnJKNendo2006.Name = "btnJKNendo2006"
        Me.btnJKNendo2006.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2006.TabIndex = 5
        Me.btnJKNendo2006.Text = "06"
        Me.btnJKNendo2006.UseVisualStyleBackColor = False
        Me.btnJKNendo2006.Visible = False
        '
        'btnJKNendo2005
        '
        Me.btnJKNendo2005.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2005.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2005.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2005.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2005.Location = New System.Drawing.Point(6, 132)
        Me.btnJKNendo2005.Name = "btnJKNendo2005"
        Me.btnJKNendo2005.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2005.TabIndex = 6
        Me.btnJKNendo2005.Text = "05"
        Me.btnJKNendo2005.UseVisualStyleBackColor = False
        Me.btnJKNendo2005.Visible = False
        '
        'btnJKNendo2000
        '
        Me.btnJKNendo2000.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2000.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2000.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2000.Location = New System.Drawing.Point(178, 112)
        Me.btnJKNendo2000.Name = "btnJKNendo2000"
        Me.btnJKNendo2000.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2000.TabIndex = 11
        Me.btnJKNendo2000.Text = "00"
        Me.btnJKNendo2000.UseVisualStyleBackColor = False
        Me.btnJKNendo2000.Visible = False
        '
        'btnJKKousyuKouritu
        '
        Me.btnJKKousyuKouritu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKousyuKouritu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKousyuKouritu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKousyuKouritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKousyuKouritu.Location = New System.Drawing.Point(177, 189)
        Me.btnJKKousyuKouritu.Name = "btnJKKousyuKouritu"
        Me.btnJKKousyuKouritu.Size = New System.Drawing.Size(27, 20)
        Me.btnJKKousyuKouritu.TabIndex = 15
        Me.btnJKKousyuKouritu.Text = "公"
        Me.btnJKKousyuKouritu.UseVisualStyleBackColor = False
        Me.btnJKKousyuKouritu.Visible = False
        '
        'btnJKMemoNasi
        '
        Me.btnJKMemoNasi.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKMemoNasi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKMemoNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKMemoNasi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKMemoNasi.Location = New System.Drawing.Point(120, 302)
        Me.btnJKMemoNasi.Name = "btnJKMemoNasi"
        Me.btnJKMemoNasi.Size = New System.Drawing.Size(72, 20)
        Me.btnJKMemoNasi.TabIndex = 24
        Me.btnJKMemoNasi.Text = "メモなし"
        Me.btnJKMemoNasi.UseVisualStyleBackColor = False
        '
        'btnJKMemoAri
        '
        Me.btnJKMemoAri.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKMemoAri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKMemoAri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKMemoAri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKMemoAri.Location = New System.Drawing.Point(40, 302)
        Me.btnJKMemoAri.Name = "btnJKMemoAri"
        Me.btnJKMemoAri.Size = New System.Drawing.Size(72, 20)
        Me.btnJKMemoAri.TabIndex = 23
        Me.btnJKMemoAri.Text = "メモあり"
        Me.btnJKMemoAri.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(8, 302)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 32)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "メモ有無"
        '
        'btnJKKaitouNasi
        '
        Me.btnJKKaitouNasi.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKaitouNasi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKaitouNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKaitouNasi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKaitouNasi.Location = New System.Drawing.Point(120, 273)
        Me.btnJKKaitouNasi.Name = "btnJKKaitouNasi"
        Me.btnJKKaitouNasi.Size = New System.Drawing.Size(72, 20)
        Me.btnJKKaitouNasi.TabIndex = 21
        Me.btnJKKaitouNasi.Text = "解答なし"
        Me.btnJKKaitouNasi.UseVisualStyleBackColor = False
        '
        'btnJKKaitouAri
        '
        Me.btnJKKaitouAri.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKaitouAri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKaitouAri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKaitouAri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKaitouAri.Location = New System.Drawing.Point(40, 273)
        Me.btnJKKaitouAri.Name = "btnJKKaitouAri"
        Me.btnJKKaitouAri.Size = New System.Drawing.Size(72, 20)
        Me.btnJKKaitouAri.TabIndex = 20
        Me.btnJKKaitouAri.Text = "解答あり"
        Me.btnJKKaitouAri.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(8, 273)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 32)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "解答有無"
        '
        'btnJKHensyuNasi
        '
        Me.btnJKHensyuNasi.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKHensyuNasi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKHensyuNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKHensyuNasi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKHensyuNasi.Location = New System.Drawing.Point(120, 244)
        Me.btnJKHensyuNasi.Name = "btnJKHensyuNasi"
        Me.btnJKHensyuNasi.Size = New System.Drawing.Size(72, 20)
        Me.btnJKHensyuNasi.TabIndex = 18
        Me.btnJKHensyuNasi.Text = "編集なし"
        Me.btnJKHensyuNasi.UseVisualStyleBackColor = False
        '
        'btnJKHensyuAri
        '
        Me.btnJKHensyuAri.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKHensyuAri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKHensyuAri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKHensyuAri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKHensyuAri.Location = New System.Drawing.Point(40, 244)
        Me.btnJKHensyuAri.Name = "btnJKHensyuAri"
        Me.btnJKHensyuAri.Size = New System.Drawing.Size(72, 20)
        Me.btnJKHensyuAri.TabIndex = 17
        Me.btnJKHensyuAri.Text = "編集あり"
        Me.btnJKHensyuAri.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(8, 244)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 32)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "編集有無"
        '
        'btnJKKousyuCenter
        '
        Me.btnJKKousyuCenter.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKousyuCenter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKousyuCenter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKousyuCenter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKousyuCenter.Location = New System.Drawing.Point(177, 169)
        Me.btnJKKousyuCenter.Name = "btnJKKousyuCenter"
        Me.btnJKKousyuCenter.Size = New System.Drawing.Size(27, 20)
        Me.btnJKKousyuCenter.TabIndex = 13
        Me.btnJKKousyuCenter.Text = "セ"
        Me.btnJKKousyuCenter.UseVisualStyleBackColor = False
        Me.btnJKKousyuCenter.Visible = False
        '
        'btnJKKousyuKokuritu
        '
        Me.btnJKKousyuKokuritu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKousyuKokuritu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKousyuKokuritu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKousyuKokuritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKousyuKokuritu.Location = New System.Drawing.Point(3, 205)
        Me.btnJKKousyuKokuritu.Name = "btnJKKousyuKokuritu"
        Me.btnJKKousyuKokuritu.Size = New System.Drawing.Size(27, 20)
        Me.btnJKKousyuKokuritu.TabIndex = 14
        Me.btnJKKousyuKokuritu.Text = "国"
        Me.btnJKKousyuKokuritu.UseVisualStyleBackColor = False
        Me.btnJKKousyuKokuritu.Visible = False
        '
        'btnJKKousyuSiritu
        '
        Me.btnJKKousyuSiritu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKousyuSiritu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKousyuSiritu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKousyuSiritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKousyuSiritu.Location = New System.Drawing.Point(3, 185)
        Me.btnJKKousyuSiritu.Name = "btnJKKousyuSiritu"
        Me.btnJKKousyuSiritu.Size = New System.Drawing.Size(27, 20)
        Me.btnJKKousyuSiritu.TabIndex = 12
        Me.btnJKKousyuSiritu.Text = "私"
        Me.btnJKKousyuSiritu.UseVisualStyleBackColor = False
        Me.btnJKKousyuSiritu.Visible = False
        '
        'Label35
        '
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(8, 166)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 16)
        Me.Label35.TabIndex = 11
        Me.Label35.Text = "校種"
        '
        'btnJKNendo2001
        '
        Me.btnJKNendo2001.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2001.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2001.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2001.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2001.Location = New System.Drawing.Point(178, 92)
        Me.btnJKNendo2001.Name = "btnJKNendo2001"
        Me.btnJKNendo2001.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2001.TabIndex = 10
        Me.btnJKNendo2001.Text = "01"
        Me.btnJKNendo2001.UseVisualStyleBackColor = False
        Me.btnJKNendo2001.Visible = False
        '
        'btnJKNendo2002
        '
        Me.btnJKNendo2002.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2002.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2002.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2002.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2002.Location = New System.Drawing.Point(178, 72)
        Me.btnJKNendo2002.Name = "btnJKNendo2002"
        Me.btnJKNendo2002.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2002.TabIndex = 9
        Me.btnJKNendo2002.Text = "02"
        Me.btnJKNendo2002.UseVisualStyleBackColor = False
        Me.btnJKNendo2002.Visible = False
        '
        'btnJKNendo2003
        '
        Me.btnJKNendo2003.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2003.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2003.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2003.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2003.Location = New System.Drawing.Point(178, 37)
        Me.btnJKNendo2003.Name = "btnJKNendo2003"
        Me.btnJKNendo2003.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2003.TabIndex = 8
        Me.btnJKNendo2003.Text = "03"
        Me.btnJKNendo2003.UseVisualStyleBackColor = False
        Me.btnJKNendo2003.Visible = False
        '
        'Label34
        '
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(8, 11)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 16)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "年度"
        '
        'btnJKNendo2004
        '
        Me.btnJKNendo2004.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNendo2004.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendo2004.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendo2004.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNendo2004.Location = New System.Drawing.Point(178, 17)
        Me.btnJKNendo2004.Name = "btnJKNendo2004"
        Me.btnJKNendo2004.Size = New System.Drawing.Size(27, 20)
        Me.btnJKNendo2004.TabIndex = 7
        Me.btnJKNendo2004.Text = "04"
        Me.btnJKNendo2004.UseVisualStyleBackColor = False
        Me.btnJKNendo2004.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gray
        Me.TabPage2.Controls.Add(Me.lblJKMondaiNaiyouNot)
        Me.TabPage2.Controls.Add(Me.lblMondaiNaiyouTips)
        Me.TabPage2.Controls.Add(Me.lboxJKSyoubunrui)
        Me.TabPage2.Controls.Add(Me.lboxJKCyubunrui)
        Me.TabPage2.Controls.Add(Me.lboxJKDaibunrui)
        Me.TabPage2.Controls.Add(Me.btnJKMondaiNaiyou)
        Me.TabPage2.Controls.Add(Me.lblSyoubunrui)
        Me.TabPage2.Controls.Add(Me.lblCyubunrui)
        Me.TabPage2.Controls.Add(Me.lblDaibunrui)
        Me.TabPage2.Controls.Add(Me.GroupBoxSlctKamoku)
        Me.TabPage2.Controls.Add(Me.chkJKMondaiNaiyouNot)
        Me.TabPage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage2.Location = New System.Drawing.Point(4, 48)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(208, 420)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "問題内容"
        Me.TabPage2.Visible = False
        '
        'lblJKMondaiNaiyouNot
        '
        Me.lblJKMondaiNaiyouNot.BackColor = System.Drawing.Color.Gray
        Me.lblJKMondaiNaiyouNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblJKMondaiNaiyouNot.ForeColor = System.Drawing.Color.White
        Me.lblJKMondaiNaiyouNot.Location = New System.Drawing.Point(40, 384)
        Me.lblJKMondaiNaiyouNot.Name = "lblJKMondaiNaiyouNot"
        Me.lblJKMondaiNaiyouNot.Size = New System.Drawing.Size(56, 16)
        Me.lblJKMondaiNaiyouNot.TabIndex = 13
        Me.lblJKMondaiNaiyouNot.Text = "NOT検索"
        Me.lblJKMondaiNaiyouNot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMondaiNaiyouTips
        '
        Me.lblMondaiNaiyouTips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMondaiNaiyouTips.ForeColor = System.Drawing.Color.White
        Me.lblMondaiNaiyouTips.Location = New System.Drawing.Point(8, 104)
        Me.lblMondaiNaiyouTips.Name = "lblMondaiNaiyouTips"
        Me.lblMondaiNaiyouTips.Size = New System.Drawing.Size(144, 24)
        Me.lblMondaiNaiyouTips.TabIndex = 12
        Me.lblMondaiNaiyouTips.Text = "複数選択：                [CTRL]を押しながらクリック"
        '
        'lboxJKSyoubunrui
        '
        Me.lboxJKSyoubunrui.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxJKSyoubunrui.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lboxJKSyoubunrui.ItemHeight = 12
        Me.lboxJKSyoubunrui.Location = New System.Drawing.Point(8, 312)
        Me.lboxJKSyoubunrui.Name = "lboxJKSyoubunrui"
        Me.lboxJKSyoubunrui.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lboxJKSyoubunrui.Size = New System.Drawing.Size(192, 52)
        Me.lboxJKSyoubunrui.TabIndex = 8
        '
        'lboxJKCyubunrui
        '
        Me.lboxJKCyubunrui.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxJKCyubunrui.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lboxJKCyubunrui.ItemHeight = 12
        Me.lboxJKCyubunrui.Location = New System.Drawing.Point(8, 232)
        Me.lboxJKCyubunrui.Name = "lboxJKCyubunrui"
        Me.lboxJKCyubunrui.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lboxJKCyubunrui.Size = New System.Drawing.Size(192, 52)
        Me.lboxJKCyubunrui.TabIndex = 5
        '
        'lboxJKDaibunrui
        '
        Me.lboxJKDaibunrui.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxJKDaibunrui.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lboxJKDaibunrui.ItemHeight = 12
        Me.lboxJKDaibunrui.Location = New System.Drawing.Point(8, 152)
        Me.lboxJKDaibunrui.Name = "lboxJKDaibunrui"
        Me.lboxJKDaibunrui.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lboxJKDaibunrui.Size = New System.Drawing.Size(192, 52)
        Me.lboxJKDaibunrui.TabIndex = 2
        '
        'btnJKMondaiNaiyou
        '
        Me.btnJKMondaiNaiyou.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKMondaiNaiyou.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKMondaiNaiyou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKMondaiNaiyou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKMondaiNaiyou.Location = New System.Drawing.Point(112, 384)
        Me.btnJKMondaiNaiyou.Name = "btnJKMondaiNaiyou"
        Me.btnJKMondaiNaiyou.Size = New System.Drawing.Size(80, 20)
        Me.btnJKMondaiNaiyou.TabIndex = 11
        Me.btnJKMondaiNaiyou.Text = "実行"
        Me.btnJKMondaiNaiyou.UseVisualStyleBackColor = False
        '
        'lblSyoubunrui
        '
        Me.lblSyoubunrui.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSyoubunrui.ForeColor = System.Drawing.Color.White
        Me.lblSyoubunrui.Location = New System.Drawing.Point(8, 296)
        Me.lblSyoubunrui.Name = "lblSyoubunrui"
        Me.lblSyoubunrui.Size = New System.Drawing.Size(48, 16)
        Me.lblSyoubunrui.TabIndex = 7
        Me.lblSyoubunrui.Text = "小分類"
        '
        'lblCyubunrui
        '
        Me.lblCyubunrui.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCyubunrui.ForeColor = System.Drawing.Color.White
        Me.lblCyubunrui.Location = New System.Drawing.Point(8, 216)
        Me.lblCyubunrui.Name = "lblCyubunrui"
        Me.lblCyubunrui.Size = New System.Drawing.Size(48, 16)
        Me.lblCyubunrui.TabIndex = 4
        Me.lblCyubunrui.Text = "中分類"
        '
        'lblDaibunrui
        '
        Me.lblDaibunrui.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDaibunrui.ForeColor = System.Drawing.Color.White
        Me.lblDaibunrui.Location = New System.Drawing.Point(8, 136)
        Me.lblDaibunrui.Name = "lblDaibunrui"
        Me.lblDaibunrui.Size = New System.Drawing.Size(48, 16)
        Me.lblDaibunrui.TabIndex = 1
        Me.lblDaibunrui.Text = "大分類"
        '
        'GroupBoxSlctKamoku
        '
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_7)
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_6)
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_5)
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_4)
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_3)
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_2)
        Me.GroupBoxSlctKamoku.Controls.Add(Me.rdoKamoku_1)
        Me.GroupBoxSlctKamoku.ForeColor = System.Drawing.Color.White
        Me.GroupBoxSlctKamoku.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxSlctKamoku.Name = "GroupBoxSlctKamoku"
        Me.GroupBoxSlctKamoku.Size = New System.Drawing.Size(192, 85)
        Me.GroupBoxSlctKamoku.TabIndex = 0
        Me.GroupBoxSlctKamoku.TabStop = False
        Me.GroupBoxSlctKamoku.Text = "科目選択"
        '
        'rdoKamoku_7
        '
        Me.rdoKamoku_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_7.Location = New System.Drawing.Point(104, 64)
        Me.rdoKamoku_7.Name = "rdoKamoku_7"
        Me.rdoKamoku_7.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_7.TabIndex = 6
        Me.rdoKamoku_7.Text = "他分類"
        '
        'rdoKamoku_6
        '
        Me.rdoKamoku_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_6.Location = New System.Drawing.Point(104, 48)
        Me.rdoKamoku_6.Name = "rdoKamoku_6"
        Me.rdoKamoku_6.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_6.TabIndex = 5
        Me.rdoKamoku_6.Text = "数学C"
        '
        'rdoKamoku_5
        '
        Me.rdoKamoku_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_5.Location = New System.Drawing.Point(104, 32)
        Me.rdoKamoku_5.Name = "rdoKamoku_5"
        Me.rdoKamoku_5.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_5.TabIndex = 4
        Me.rdoKamoku_5.Text = "数学B"
        '
        'rdoKamoku_4
        '
        Me.rdoKamoku_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_4.Location = New System.Drawing.Point(104, 16)
        Me.rdoKamoku_4.Name = "rdoKamoku_4"
        Me.rdoKamoku_4.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_4.TabIndex = 3
        Me.rdoKamoku_4.Text = "数学A"
        '
        'rdoKamoku_3
        '
        Me.rdoKamoku_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_3.Location = New System.Drawing.Point(16, 48)
        Me.rdoKamoku_3.Name = "rdoKamoku_3"
        Me.rdoKamoku_3.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_3.TabIndex = 2
        Me.rdoKamoku_3.Text = "数学Ⅲ"
        '
        'rdoKamoku_2
        '
        Me.rdoKamoku_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_2.Location = New System.Drawing.Point(16, 32)
        Me.rdoKamoku_2.Name = "rdoKamoku_2"
        Me.rdoKamoku_2.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_2.TabIndex = 1
        Me.rdoKamoku_2.Text = "数学Ⅱ"
        '
        'rdoKamoku_1
        '
        Me.rdoKamoku_1.Checked = True
        Me.rdoKamoku_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKamoku_1.Location = New System.Drawing.Point(16, 16)
        Me.rdoKamoku_1.Name = "rdoKamoku_1"
        Me.rdoKamoku_1.Size = New System.Drawing.Size(80, 16)
        Me.rdoKamoku_1.TabIndex = 0
        Me.rdoKamoku_1.TabStop = True
        Me.rdoKamoku_1.Text = "数学Ⅰ"
        '
        'chkJKMondaiNaiyouNot
        '
        Me.chkJKMondaiNaiyouNot.BackColor = System.Drawing.Color.Gray
        Me.chkJKMondaiNaiyouNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKMondaiNaiyouNot.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkJKMondaiNaiyouNot.ForeColor = System.Drawing.Color.White
        Me.chkJKMondaiNaiyouNot.Location = New System.Drawing.Point(24, 384)
        Me.chkJKMondaiNaiyouNot.Name = "chkJKMondaiNaiyouNot"
        Me.chkJKMondaiNaiyouNot.Size = New System.Drawing.Size(72, 16)
        Me.chkJKMondaiNaiyouNot.TabIndex = 10
        Me.chkJKMondaiNaiyouNot.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Gray
        Me.TabPage3.Controls.Add(Me.lblJKNanidoNot)
        Me.TabPage3.Controls.Add(Me.lboxJKNanido)
        Me.TabPage3.Controls.Add(Me.chkJKNanidoNot)
        Me.TabPage3.Controls.Add(Me.btnJKNanido)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage3.Location = New System.Drawing.Point(4, 48)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(208, 420)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = " 難易"
        Me.TabPage3.Visible = False
        '
        'lblJKNanidoNot
        '
        Me.lblJKNanidoNot.BackColor = System.Drawing.Color.Gray
        Me.lblJKNanidoNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblJKNanidoNot.ForeColor = System.Drawing.Color.White
        Me.lblJKNanidoNot.Location = New System.Drawing.Point(32, 136)
        Me.lblJKNanidoNot.Name = "lblJKNanidoNot"
        Me.lblJKNanidoNot.Size = New System.Drawing.Size(56, 16)
        Me.lblJKNanidoNot.TabIndex = 42
        Me.lblJKNanidoNot.Text = "NOT検索"
        Me.lblJKNanidoNot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lboxJKNanido
        '
        Me.lboxJKNanido.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxJKNanido.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lboxJKNanido.ItemHeight = 12
        Me.lboxJKNanido.Items.AddRange(New Object() {"やさしい", "ふつう", "やや難しい", "難しい"})
        Me.lboxJKNanido.Location = New System.Drawing.Point(16, 56)
        Me.lboxJKNanido.Name = "lboxJKNanido"
        Me.lboxJKNanido.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lboxJKNanido.Size = New System.Drawing.Size(96, 52)
        Me.lboxJKNanido.TabIndex = 1
        '
        'chkJKNanidoNot
        '
        Me.chkJKNanidoNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNanidoNot.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkJKNanidoNot.ForeColor = System.Drawing.Color.White
        Me.chkJKNanidoNot.Location = New System.Drawing.Point(16, 136)
        Me.chkJKNanidoNot.Name = "chkJKNanidoNot"
        Me.chkJKNanidoNot.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNanidoNot.TabIndex = 2
        '
        'btnJKNanido
        '
        Me.btnJKNanido.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKNanido.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNanido.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNanido.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKNanido.Location = New System.Drawing.Point(112, 136)
        Me.btnJKNanido.Name = "btnJKNanido"
        Me.btnJKNanido.Size = New System.Drawing.Size(80, 20)
        Me.btnJKNanido.TabIndex = 3
        Me.btnJKNanido.Text = "実行"
        Me.btnJKNanido.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "複数選択：                [CTRL]を押しながらクリック"
        '
        'Label51
        '
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(8, 376)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(96, 16)
        Me.Label51.TabIndex = 38
        Me.Label51.Text = "センター試験レベル"
        Me.Label51.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Gray
        Me.TabPage4.Controls.Add(Me.lblJKKaitouNot)
        Me.TabPage4.Controls.Add(Me.chkJKKaitouNot)
        Me.TabPage4.Controls.Add(Me.btnJKKaitou)
        Me.TabPage4.Controls.Add(Me.lboxJKKaitou)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage4.Location = New System.Drawing.Point(4, 48)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(208, 420)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = " 方式"
        Me.TabPage4.Visible = False
        '
        'lblJKKaitouNot
        '
        Me.lblJKKaitouNot.BackColor = System.Drawing.Color.Gray
        Me.lblJKKaitouNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblJKKaitouNot.ForeColor = System.Drawing.Color.White
        Me.lblJKKaitouNot.Location = New System.Drawing.Point(32, 144)
        Me.lblJKKaitouNot.Name = "lblJKKaitouNot"
        Me.lblJKKaitouNot.Size = New System.Drawing.Size(56, 16)
        Me.lblJKKaitouNot.TabIndex = 43
        Me.lblJKKaitouNot.Text = "NOT検索"
        Me.lblJKKaitouNot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkJKKaitouNot
        '
        Me.chkJKKaitouNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKKaitouNot.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkJKKaitouNot.ForeColor = System.Drawing.Color.White
        Me.chkJKKaitouNot.Location = New System.Drawing.Point(16, 144)
        Me.chkJKKaitouNot.Name = "chkJKKaitouNot"
        Me.chkJKKaitouNot.Size = New System.Drawing.Size(72, 16)
        Me.chkJKKaitouNot.TabIndex = 2
        '
        'btnJKKaitou
        '
        Me.btnJKKaitou.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKaitou.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKaitou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKaitou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKaitou.Location = New System.Drawing.Point(112, 144)
        Me.btnJKKaitou.Name = "btnJKKaitou"
        Me.btnJKKaitou.Size = New System.Drawing.Size(80, 20)
        Me.btnJKKaitou.TabIndex = 3
        Me.btnJKKaitou.Text = "実行"
        Me.btnJKKaitou.UseVisualStyleBackColor = False
        '
        'lboxJKKaitou
        '
        Me.lboxJKKaitou.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxJKKaitou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lboxJKKaitou.ItemHeight = 12
        Me.lboxJKKaitou.Items.AddRange(New Object() {"記述", "マーク", "穴埋め", "論述", "選択"})
        Me.lboxJKKaitou.Location = New System.Drawing.Point(16, 56)
        Me.lboxJKKaitou.Name = "lboxJKKaitou"
        Me.lboxJKKaitou.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lboxJKKaitou.Size = New System.Drawing.Size(96, 64)
        Me.lboxJKKaitou.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "複数選択：                [CTRL]を押しながらクリック"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Gray
        Me.TabPage7.Controls.Add(Me.btnJKGakubu)
        Me.TabPage7.Controls.Add(Me.cmbJKBunya)
        Me.TabPage7.Controls.Add(Me.Label49)
        Me.TabPage7.Controls.Add(Me.cmbJKKeitou)
        Me.TabPage7.Controls.Add(Me.Label48)
        Me.TabPage7.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage7.Location = New System.Drawing.Point(4, 48)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(208, 420)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "  学部  "
        Me.TabPage7.Visible = False
        '
        'btnJKGakubu
        '
        Me.btnJKGakubu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKGakubu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKGakubu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKGakubu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKGakubu.Location = New System.Drawing.Point(68, 128)
        Me.btnJKGakubu.Name = "btnJKGakubu"
        Me.btnJKGakubu.Size = New System.Drawing.Size(80, 20)
        Me.btnJKGakubu.TabIndex = 34
        Me.btnJKGakubu.Text = "実行"
        Me.btnJKGakubu.UseVisualStyleBackColor = False
        '
        'cmbJKBunya
        '
        Me.cmbJKBunya.Location = New System.Drawing.Point(24, 80)
        Me.cmbJKBunya.Name = "cmbJKBunya"
        Me.cmbJKBunya.Size = New System.Drawing.Size(112, 20)
        Me.cmbJKBunya.TabIndex = 18
        '
        'Label49
        '
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(64, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(32, 16)
        Me.Label49.TabIndex = 17
        Me.Label49.Text = "↓"
        '
        'cmbJKKeitou
        '
        Me.cmbJKKeitou.Location = New System.Drawing.Point(24, 40)
        Me.cmbJKKeitou.Name = "cmbJKKeitou"
        Me.cmbJKKeitou.Size = New System.Drawing.Size(112, 20)
        Me.cmbJKKeitou.TabIndex = 16
        '
        'Label48
        '
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(16, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(32, 16)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "系統"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Gray
        Me.TabPage8.Controls.Add(Me.btnJKKouki)
        Me.TabPage8.Controls.Add(Me.btnJKZenki)
        Me.TabPage8.Controls.Add(Me.btnJK_C)
        Me.TabPage8.Controls.Add(Me.btnJK_B)
        Me.TabPage8.Controls.Add(Me.btnJK_A)
        Me.TabPage8.Controls.Add(Me.Label53)
        Me.TabPage8.Controls.Add(Me.btnJKMar)
        Me.TabPage8.Controls.Add(Me.btnJKFeb)
        Me.TabPage8.Controls.Add(Me.Label52)
        Me.TabPage8.Controls.Add(Me.btnJKJan)
        Me.TabPage8.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage8.Location = New System.Drawing.Point(4, 48)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(208, 420)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "  日程  "
        Me.TabPage8.Visible = False
        '
        'btnJKKouki
        '
        Me.btnJKKouki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKKouki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKouki.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKouki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKKouki.Location = New System.Drawing.Point(112, 128)
        Me.btnJKKouki.Name = "btnJKKouki"
        Me.btnJKKouki.Size = New System.Drawing.Size(80, 20)
        Me.btnJKKouki.TabIndex = 47
        Me.btnJKKouki.Text = "後期"
        Me.btnJKKouki.UseVisualStyleBackColor = False
        '
        'btnJKZenki
        '
        Me.btnJKZenki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKZenki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKZenki.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKZenki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKZenki.Location = New System.Drawing.Point(112, 104)
        Me.btnJKZenki.Name = "btnJKZenki"
        Me.btnJKZenki.Size = New System.Drawing.Size(80, 20)
        Me.btnJKZenki.TabIndex = 46
        Me.btnJKZenki.Text = "前期"
        Me.btnJKZenki.UseVisualStyleBackColor = False
        '
        'btnJK_C
        '
        Me.btnJK_C.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJK_C.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJK_C.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJK_C.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJK_C.Location = New System.Drawing.Point(24, 152)
        Me.btnJK_C.Name = "btnJK_C"
        Me.btnJK_C.Size = New System.Drawing.Size(80, 20)
        Me.btnJK_C.TabIndex = 45
        Me.btnJK_C.Text = "Ｃ"
        Me.btnJK_C.UseVisualStyleBackColor = False
        '
        'btnJK_B
        '
        Me.btnJK_B.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJK_B.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJK_B.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJK_B.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJK_B.Location = New System.Drawing.Point(24, 128)
        Me.btnJK_B.Name = "btnJK_B"
        Me.btnJK_B.Size = New System.Drawing.Size(80, 20)
        Me.btnJK_B.TabIndex = 44
        Me.btnJK_B.Text = "Ｂ"
        Me.btnJK_B.UseVisualStyleBackColor = False
        '
        'btnJK_A
        '
        Me.btnJK_A.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJK_A.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJK_A.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJK_A.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJK_A.Location = New System.Drawing.Point(24, 104)
        Me.btnJK_A.Name = "btnJK_A"
        Me.btnJK_A.Size = New System.Drawing.Size(80, 20)
        Me.btnJK_A.TabIndex = 43
        Me.btnJK_A.Text = "Ａ"
        Me.btnJK_A.UseVisualStyleBackColor = False
        '
        'Label53
        '
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(16, 88)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(72, 16)
        Me.Label53.TabIndex = 42
        Me.Label53.Text = "試験方式"
        '
        'btnJKMar
        '
        Me.btnJKMar.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKMar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKMar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKMar.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKMar.Location = New System.Drawing.Point(112, 32)
        Me.btnJKMar.Name = "btnJKMar"
        Me.btnJKMar.Size = New System.Drawing.Size(80, 20)
        Me.btnJKMar.TabIndex = 41
        Me.btnJKMar.Text = "３月"
        Me.btnJKMar.UseVisualStyleBackColor = False
        '
        'btnJKFeb
        '
        Me.btnJKFeb.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKFeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKFeb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKFeb.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKFeb.Location = New System.Drawing.Point(24, 56)
        Me.btnJKFeb.Name = "btnJKFeb"
        Me.btnJKFeb.Size = New System.Drawing.Size(80, 20)
        Me.btnJKFeb.TabIndex = 40
        Me.btnJKFeb.Text = "２月"
        Me.btnJKFeb.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Location = New System.Drawing.Point(16, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(72, 16)
        Me.Label52.TabIndex = 39
        Me.Label52.Text = "試験日程"
        '
        'btnJKJan
        '
        Me.btnJKJan.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnJKJan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKJan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKJan.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJKJan.Location = New System.Drawing.Point(24, 32)
        Me.btnJKJan.Name = "btnJKJan"
        Me.btnJKJan.Size = New System.Drawing.Size(80, 20)
        Me.btnJKJan.TabIndex = 38
        Me.btnJKJan.Text = "１月"
        Me.btnJKJan.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Gray
        Me.TabPage5.Controls.Add(Me.btnTiiki)
        Me.TabPage5.Controls.Add(Me.cmbJKTodoufuken)
        Me.TabPage5.Controls.Add(Me.cmbJKchiiki)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage5.Location = New System.Drawing.Point(4, 48)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(208, 420)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "  地域  "
        Me.TabPage5.Visible = False
        '
        'btnTiiki
        '
        Me.btnTiiki.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnTiiki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTiiki.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTiiki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTiiki.Location = New System.Drawing.Point(68, 160)
        Me.btnTiiki.Name = "btnTiiki"
        Me.btnTiiki.Size = New System.Drawing.Size(80, 20)
        Me.btnTiiki.TabIndex = 20
        Me.btnTiiki.Text = "実行"
        Me.btnTiiki.UseVisualStyleBackColor = False
        '
        'cmbJKTodoufuken
        '
        Me.cmbJKTodoufuken.Location = New System.Drawing.Point(24, 112)
        Me.cmbJKTodoufuken.Name = "cmbJKTodoufuken"
        Me.cmbJKTodoufuken.Size = New System.Drawing.Size(104, 20)
        Me.cmbJKTodoufuken.TabIndex = 19
        '
        'cmbJKchiiki
        '
        Me.cmbJKchiiki.Location = New System.Drawing.Point(24, 40)
        Me.cmbJKchiiki.Name = "cmbJKchiiki"
        Me.cmbJKchiiki.Size = New System.Drawing.Size(104, 20)
        Me.cmbJKchiiki.TabIndex = 18
        '
        'Label47
        '
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(16, 88)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 16)
        Me.Label47.TabIndex = 17
    End Sub

#End Region

End Class
