<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMente01
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnF1 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblCunt = New System.Windows.Forms.Label
        Me.lblLabel8 = New System.Windows.Forms.Label
        Me.lblLabel9 = New System.Windows.Forms.Label
        Me.txtInput01 = New System.Windows.Forms.TextBox
        Me.txtInput02 = New System.Windows.Forms.TextBox
        Me.lblLabel0 = New System.Windows.Forms.Label
        Me.txtInput00 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtInput09 = New System.Windows.Forms.TextBox
        Me.txtInput08 = New System.Windows.Forms.TextBox
        Me.txtInput07 = New System.Windows.Forms.TextBox
        Me.txtInput06 = New System.Windows.Forms.TextBox
        Me.txtInput05 = New System.Windows.Forms.TextBox
        Me.txtInput04 = New System.Windows.Forms.TextBox
        Me.lblLabel7 = New System.Windows.Forms.Label
        Me.lblLabel6 = New System.Windows.Forms.Label
        Me.lblLabel5 = New System.Windows.Forms.Label
        Me.lblLabel4 = New System.Windows.Forms.Label
        Me.lblLabel3 = New System.Windows.Forms.Label
        Me.lblLabel2 = New System.Windows.Forms.Label
        Me.txtInput03 = New System.Windows.Forms.TextBox
        Me.lblLabel1 = New System.Windows.Forms.Label
        Me.txtInput10 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnF1
        '
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 360)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(120, 25)
        Me.btnF1.TabIndex = 4
        Me.btnF1.TabStop = False
        Me.btnF1.Text = "登録(F1)"
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 388)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(107, 15)
        Me.lblHelpMsg.TabIndex = 5
        Me.lblHelpMsg.Text = "メッセージ表示"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblMsg.Location = New System.Drawing.Point(11, 0)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(179, 15)
        Me.lblMsg.TabIndex = 7
        Me.lblMsg.Text = "システム設定をして下さい。"
        '
        'lblCunt
        '
        Me.lblCunt.AutoSize = True
        Me.lblCunt.Location = New System.Drawing.Point(348, 0)
        Me.lblCunt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCunt.Name = "lblCunt"
        Me.lblCunt.Size = New System.Drawing.Size(0, 15)
        Me.lblCunt.TabIndex = 9
        '
        'lblLabel8
        '
        Me.lblLabel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel8.Location = New System.Drawing.Point(11, 60)
        Me.lblLabel8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel8.Name = "lblLabel8"
        Me.lblLabel8.Size = New System.Drawing.Size(350, 22)
        Me.lblLabel8.TabIndex = 19
        Me.lblLabel8.Text = "端数処理（0=切り捨て：5=四捨五入：9=切り上げ）"
        Me.lblLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel9
        '
        Me.lblLabel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel9.Location = New System.Drawing.Point(11, 82)
        Me.lblLabel9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel9.Name = "lblLabel9"
        Me.lblLabel9.Size = New System.Drawing.Size(350, 22)
        Me.lblLabel9.TabIndex = 20
        Me.lblLabel9.Text = "和暦元年時の西暦４桁（空欄は西暦処理）"
        Me.lblLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput01
        '
        Me.txtInput01.BackColor = System.Drawing.Color.White
        Me.txtInput01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput01.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput01.Location = New System.Drawing.Point(361, 60)
        Me.txtInput01.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput01.MaxLength = 1
        Me.txtInput01.Name = "txtInput01"
        Me.txtInput01.Size = New System.Drawing.Size(21, 22)
        Me.txtInput01.TabIndex = 1
        Me.txtInput01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInput02
        '
        Me.txtInput02.BackColor = System.Drawing.Color.White
        Me.txtInput02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput02.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput02.Location = New System.Drawing.Point(361, 82)
        Me.txtInput02.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput02.MaxLength = 4
        Me.txtInput02.Name = "txtInput02"
        Me.txtInput02.Size = New System.Drawing.Size(50, 22)
        Me.txtInput02.TabIndex = 2
        Me.txtInput02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLabel0
        '
        Me.lblLabel0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel0.Location = New System.Drawing.Point(11, 29)
        Me.lblLabel0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel0.Name = "lblLabel0"
        Me.lblLabel0.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel0.TabIndex = 0
        Me.lblLabel0.Text = "消費税率"
        Me.lblLabel0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput00
        '
        Me.txtInput00.BackColor = System.Drawing.Color.White
        Me.txtInput00.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput00.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput00.Location = New System.Drawing.Point(111, 29)
        Me.txtInput00.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput00.MaxLength = 5
        Me.txtInput00.Name = "txtInput00"
        Me.txtInput00.Size = New System.Drawing.Size(91, 22)
        Me.txtInput00.TabIndex = 0
        Me.txtInput00.Tag = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtInput10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtInput09)
        Me.GroupBox1.Controls.Add(Me.txtInput08)
        Me.GroupBox1.Controls.Add(Me.txtInput07)
        Me.GroupBox1.Controls.Add(Me.txtInput06)
        Me.GroupBox1.Controls.Add(Me.txtInput05)
        Me.GroupBox1.Controls.Add(Me.txtInput04)
        Me.GroupBox1.Controls.Add(Me.lblLabel7)
        Me.GroupBox1.Controls.Add(Me.lblLabel6)
        Me.GroupBox1.Controls.Add(Me.lblLabel5)
        Me.GroupBox1.Controls.Add(Me.lblLabel4)
        Me.GroupBox1.Controls.Add(Me.lblLabel3)
        Me.GroupBox1.Controls.Add(Me.lblLabel2)
        Me.GroupBox1.Controls.Add(Me.txtInput03)
        Me.GroupBox1.Controls.Add(Me.lblLabel1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(497, 228)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "請求書差出情報"
        '
        'txtInput09
        '
        Me.txtInput09.BackColor = System.Drawing.Color.White
        Me.txtInput09.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput09.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput09.Location = New System.Drawing.Point(107, 150)
        Me.txtInput09.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput09.MaxLength = 50
        Me.txtInput09.Name = "txtInput09"
        Me.txtInput09.Size = New System.Drawing.Size(385, 22)
        Me.txtInput09.TabIndex = 9
        Me.txtInput09.Text = "１２３４５６７８９０１２３４５６７８９０"
        '
        'txtInput08
        '
        Me.txtInput08.BackColor = System.Drawing.Color.White
        Me.txtInput08.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput08.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput08.Location = New System.Drawing.Point(107, 128)
        Me.txtInput08.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput08.MaxLength = 50
        Me.txtInput08.Name = "txtInput08"
        Me.txtInput08.Size = New System.Drawing.Size(385, 22)
        Me.txtInput08.TabIndex = 8
        Me.txtInput08.Text = "見本銀行中央支店普通１２３４５６７８９０"
        '
        'txtInput07
        '
        Me.txtInput07.BackColor = System.Drawing.Color.White
        Me.txtInput07.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput07.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput07.Location = New System.Drawing.Point(107, 106)
        Me.txtInput07.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput07.MaxLength = 8
        Me.txtInput07.Name = "txtInput07"
        Me.txtInput07.Size = New System.Drawing.Size(103, 22)
        Me.txtInput07.TabIndex = 7
        '
        'txtInput06
        '
        Me.txtInput06.BackColor = System.Drawing.Color.White
        Me.txtInput06.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput06.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput06.Location = New System.Drawing.Point(107, 84)
        Me.txtInput06.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput06.MaxLength = 50
        Me.txtInput06.Name = "txtInput06"
        Me.txtInput06.Size = New System.Drawing.Size(383, 22)
        Me.txtInput06.TabIndex = 6
        '
        'txtInput05
        '
        Me.txtInput05.BackColor = System.Drawing.Color.White
        Me.txtInput05.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput05.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput05.Location = New System.Drawing.Point(107, 62)
        Me.txtInput05.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput05.MaxLength = 30
        Me.txtInput05.Name = "txtInput05"
        Me.txtInput05.Size = New System.Drawing.Size(275, 22)
        Me.txtInput05.TabIndex = 5
        '
        'txtInput04
        '
        Me.txtInput04.BackColor = System.Drawing.Color.White
        Me.txtInput04.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput04.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput04.Location = New System.Drawing.Point(107, 40)
        Me.txtInput04.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput04.MaxLength = 30
        Me.txtInput04.Name = "txtInput04"
        Me.txtInput04.Size = New System.Drawing.Size(275, 22)
        Me.txtInput04.TabIndex = 4
        '
        'lblLabel7
        '
        Me.lblLabel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel7.Location = New System.Drawing.Point(7, 150)
        Me.lblLabel7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel7.Name = "lblLabel7"
        Me.lblLabel7.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel7.TabIndex = 31
        Me.lblLabel7.Text = "インボイス"
        Me.lblLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel6
        '
        Me.lblLabel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel6.Location = New System.Drawing.Point(7, 128)
        Me.lblLabel6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel6.Name = "lblLabel6"
        Me.lblLabel6.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel6.TabIndex = 29
        Me.lblLabel6.Text = "振込先"
        Me.lblLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel5
        '
        Me.lblLabel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel5.Location = New System.Drawing.Point(7, 106)
        Me.lblLabel5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel5.Name = "lblLabel5"
        Me.lblLabel5.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel5.TabIndex = 28
        Me.lblLabel5.Text = "郵便番号"
        Me.lblLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel4
        '
        Me.lblLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(7, 84)
        Me.lblLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel4.TabIndex = 27
        Me.lblLabel4.Text = "電話・FAX"
        Me.lblLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel3
        '
        Me.lblLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel3.Location = New System.Drawing.Point(7, 62)
        Me.lblLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel3.TabIndex = 26
        Me.lblLabel3.Text = "住所（下）"
        Me.lblLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel2
        '
        Me.lblLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(7, 40)
        Me.lblLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel2.TabIndex = 25
        Me.lblLabel2.Text = "住所（上）"
        Me.lblLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput03
        '
        Me.txtInput03.BackColor = System.Drawing.Color.White
        Me.txtInput03.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput03.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput03.Location = New System.Drawing.Point(107, 18)
        Me.txtInput03.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput03.MaxLength = 30
        Me.txtInput03.Name = "txtInput03"
        Me.txtInput03.Size = New System.Drawing.Size(275, 22)
        Me.txtInput03.TabIndex = 3
        Me.txtInput03.Tag = ""
        '
        'lblLabel1
        '
        Me.lblLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(7, 18)
        Me.lblLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel1.TabIndex = 20
        Me.lblLabel1.Text = "使用者名"
        Me.lblLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput10
        '
        Me.txtInput10.BackColor = System.Drawing.Color.White
        Me.txtInput10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput10.Location = New System.Drawing.Point(107, 172)
        Me.txtInput10.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput10.MaxLength = 50
        Me.txtInput10.Name = "txtInput10"
        Me.txtInput10.Size = New System.Drawing.Size(385, 22)
        Me.txtInput10.TabIndex = 10
        Me.txtInput10.Text = "１２３４５６７８９０１２３４５６７８９０"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 172)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 22)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "備考"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMente01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 406)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtInput02)
        Me.Controls.Add(Me.txtInput01)
        Me.Controls.Add(Me.lblLabel9)
        Me.Controls.Add(Me.lblLabel8)
        Me.Controls.Add(Me.lblCunt)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.txtInput00)
        Me.Controls.Add(Me.lblLabel0)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMente01"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メンテナンス"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblCunt As System.Windows.Forms.Label
    Friend WithEvents lblLabel8 As System.Windows.Forms.Label
    Friend WithEvents lblLabel9 As System.Windows.Forms.Label
    Friend WithEvents txtInput01 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput02 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel0 As System.Windows.Forms.Label
    Friend WithEvents txtInput00 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInput09 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel7 As System.Windows.Forms.Label
    Friend WithEvents txtInput08 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput07 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput06 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput05 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput04 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel6 As System.Windows.Forms.Label
    Friend WithEvents lblLabel5 As System.Windows.Forms.Label
    Friend WithEvents lblLabel4 As System.Windows.Forms.Label
    Friend WithEvents lblLabel3 As System.Windows.Forms.Label
    Friend WithEvents lblLabel2 As System.Windows.Forms.Label
    Friend WithEvents txtInput03 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents txtInput10 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
