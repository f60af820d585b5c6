<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster01
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLabel0 = New System.Windows.Forms.Label
        Me.txtInput00 = New System.Windows.Forms.TextBox
        Me.lblLabel1 = New System.Windows.Forms.Label
        Me.txtInput01 = New System.Windows.Forms.TextBox
        Me.btnF1 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.btnF5 = New System.Windows.Forms.Button
        Me.lblMsg = New System.Windows.Forms.Label
        Me.btnF6 = New System.Windows.Forms.Button
        Me.lblCunt = New System.Windows.Forms.Label
        Me.btnF3 = New System.Windows.Forms.Button
        Me.lblEdit = New System.Windows.Forms.Label
        Me.lblLabel2 = New System.Windows.Forms.Label
        Me.lblLabel3 = New System.Windows.Forms.Label
        Me.lblLabel4 = New System.Windows.Forms.Label
        Me.lblLabel5 = New System.Windows.Forms.Label
        Me.lblLabel6 = New System.Windows.Forms.Label
        Me.lblLabel7 = New System.Windows.Forms.Label
        Me.lblLabel8 = New System.Windows.Forms.Label
        Me.lblLabel9 = New System.Windows.Forms.Label
        Me.txtInput02 = New System.Windows.Forms.TextBox
        Me.txtInput03 = New System.Windows.Forms.TextBox
        Me.txtInput04 = New System.Windows.Forms.TextBox
        Me.txtInput05 = New System.Windows.Forms.TextBox
        Me.txtInput06 = New System.Windows.Forms.TextBox
        Me.txtInput07 = New System.Windows.Forms.TextBox
        Me.txtInput08 = New System.Windows.Forms.TextBox
        Me.txtInput09 = New System.Windows.Forms.TextBox
        Me.grpTax = New System.Windows.Forms.GroupBox
        Me.rdoTax4 = New System.Windows.Forms.RadioButton
        Me.rdoTax3 = New System.Windows.Forms.RadioButton
        Me.rdoTax2 = New System.Windows.Forms.RadioButton
        Me.rdoTax1 = New System.Windows.Forms.RadioButton
        Me.rdoTax0 = New System.Windows.Forms.RadioButton
        Me.txtInput10 = New System.Windows.Forms.TextBox
        Me.lblLabel10 = New System.Windows.Forms.Label
        Me.grpTax.SuspendLayout()
        Me.SuspendLayout()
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
        Me.lblLabel0.Text = "コード"
        Me.lblLabel0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput00
        '
        Me.txtInput00.BackColor = System.Drawing.Color.White
        Me.txtInput00.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput00.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput00.Location = New System.Drawing.Point(111, 29)
        Me.txtInput00.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput00.MaxLength = 8
        Me.txtInput00.Name = "txtInput00"
        Me.txtInput00.Size = New System.Drawing.Size(91, 22)
        Me.txtInput00.TabIndex = 0
        Me.txtInput00.Tag = ""
        '
        'lblLabel1
        '
        Me.lblLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(11, 63)
        Me.lblLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel1.TabIndex = 2
        Me.lblLabel1.Text = "名称"
        Me.lblLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput01
        '
        Me.txtInput01.BackColor = System.Drawing.Color.White
        Me.txtInput01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput01.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput01.Location = New System.Drawing.Point(111, 63)
        Me.txtInput01.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput01.MaxLength = 30
        Me.txtInput01.Name = "txtInput01"
        Me.txtInput01.Size = New System.Drawing.Size(275, 22)
        Me.txtInput01.TabIndex = 1
        Me.txtInput01.Tag = ""
        '
        'btnF1
        '
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 312)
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
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 341)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(107, 15)
        Me.lblHelpMsg.TabIndex = 5
        Me.lblHelpMsg.Text = "メッセージ表示"
        '
        'btnF5
        '
        Me.btnF5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF5.Location = New System.Drawing.Point(270, 312)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(120, 25)
        Me.btnF5.TabIndex = 6
        Me.btnF5.TabStop = False
        Me.btnF5.Text = "参照(F5)"
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblMsg.Location = New System.Drawing.Point(11, 0)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(169, 15)
        Me.lblMsg.TabIndex = 7
        Me.lblMsg.Text = "得意先を設定して下さい。"
        '
        'btnF6
        '
        Me.btnF6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF6.Location = New System.Drawing.Point(270, 27)
        Me.btnF6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(120, 25)
        Me.btnF6.TabIndex = 8
        Me.btnF6.TabStop = False
        Me.btnF6.Text = "コード修正(F6)"
        Me.btnF6.UseVisualStyleBackColor = True
        Me.btnF6.Visible = False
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
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(140, 312)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(120, 25)
        Me.btnF3.TabIndex = 10
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "削除(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'lblEdit
        '
        Me.lblEdit.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEdit.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblEdit.Location = New System.Drawing.Point(214, 29)
        Me.lblEdit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEdit.Name = "lblEdit"
        Me.lblEdit.Size = New System.Drawing.Size(48, 24)
        Me.lblEdit.TabIndex = 11
        '
        'lblLabel2
        '
        Me.lblLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(11, 85)
        Me.lblLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel2.TabIndex = 13
        Me.lblLabel2.Text = "略称"
        Me.lblLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel3
        '
        Me.lblLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel3.Location = New System.Drawing.Point(11, 107)
        Me.lblLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel3.TabIndex = 14
        Me.lblLabel3.Text = "住所（上）"
        Me.lblLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel4
        '
        Me.lblLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(11, 129)
        Me.lblLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel4.TabIndex = 15
        Me.lblLabel4.Text = "住所（下）"
        Me.lblLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel5
        '
        Me.lblLabel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel5.Location = New System.Drawing.Point(11, 151)
        Me.lblLabel5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel5.Name = "lblLabel5"
        Me.lblLabel5.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel5.TabIndex = 16
        Me.lblLabel5.Text = "郵便番号"
        Me.lblLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel6
        '
        Me.lblLabel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel6.Location = New System.Drawing.Point(11, 173)
        Me.lblLabel6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel6.Name = "lblLabel6"
        Me.lblLabel6.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel6.TabIndex = 17
        Me.lblLabel6.Text = "締日"
        Me.lblLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel7
        '
        Me.lblLabel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel7.Location = New System.Drawing.Point(11, 195)
        Me.lblLabel7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel7.Name = "lblLabel7"
        Me.lblLabel7.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel7.TabIndex = 18
        Me.lblLabel7.Text = "回収日"
        Me.lblLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel8
        '
        Me.lblLabel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel8.Location = New System.Drawing.Point(11, 217)
        Me.lblLabel8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel8.Name = "lblLabel8"
        Me.lblLabel8.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel8.TabIndex = 19
        Me.lblLabel8.Text = "前回請求金額"
        Me.lblLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel9
        '
        Me.lblLabel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel9.Location = New System.Drawing.Point(11, 239)
        Me.lblLabel9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel9.Name = "lblLabel9"
        Me.lblLabel9.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel9.TabIndex = 20
        Me.lblLabel9.Text = "元帳繰越金額"
        Me.lblLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput02
        '
        Me.txtInput02.BackColor = System.Drawing.Color.White
        Me.txtInput02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput02.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput02.Location = New System.Drawing.Point(111, 85)
        Me.txtInput02.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput02.MaxLength = 20
        Me.txtInput02.Name = "txtInput02"
        Me.txtInput02.Size = New System.Drawing.Size(275, 22)
        Me.txtInput02.TabIndex = 2
        '
        'txtInput03
        '
        Me.txtInput03.BackColor = System.Drawing.Color.White
        Me.txtInput03.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput03.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput03.Location = New System.Drawing.Point(111, 107)
        Me.txtInput03.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput03.MaxLength = 30
        Me.txtInput03.Name = "txtInput03"
        Me.txtInput03.Size = New System.Drawing.Size(275, 22)
        Me.txtInput03.TabIndex = 3
        '
        'txtInput04
        '
        Me.txtInput04.BackColor = System.Drawing.Color.White
        Me.txtInput04.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput04.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput04.Location = New System.Drawing.Point(111, 129)
        Me.txtInput04.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput04.MaxLength = 30
        Me.txtInput04.Name = "txtInput04"
        Me.txtInput04.Size = New System.Drawing.Size(275, 22)
        Me.txtInput04.TabIndex = 4
        '
        'txtInput05
        '
        Me.txtInput05.BackColor = System.Drawing.Color.White
        Me.txtInput05.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput05.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput05.Location = New System.Drawing.Point(111, 151)
        Me.txtInput05.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput05.MaxLength = 8
        Me.txtInput05.Name = "txtInput05"
        Me.txtInput05.Size = New System.Drawing.Size(103, 22)
        Me.txtInput05.TabIndex = 5
        '
        'txtInput06
        '
        Me.txtInput06.BackColor = System.Drawing.Color.White
        Me.txtInput06.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput06.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput06.Location = New System.Drawing.Point(111, 173)
        Me.txtInput06.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput06.MaxLength = 2
        Me.txtInput06.Name = "txtInput06"
        Me.txtInput06.Size = New System.Drawing.Size(52, 22)
        Me.txtInput06.TabIndex = 6
        '
        'txtInput07
        '
        Me.txtInput07.BackColor = System.Drawing.Color.White
        Me.txtInput07.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput07.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput07.Location = New System.Drawing.Point(111, 195)
        Me.txtInput07.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput07.MaxLength = 3
        Me.txtInput07.Name = "txtInput07"
        Me.txtInput07.Size = New System.Drawing.Size(52, 22)
        Me.txtInput07.TabIndex = 7
        '
        'txtInput08
        '
        Me.txtInput08.BackColor = System.Drawing.Color.White
        Me.txtInput08.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput08.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput08.Location = New System.Drawing.Point(111, 217)
        Me.txtInput08.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput08.MaxLength = 20
        Me.txtInput08.Name = "txtInput08"
        Me.txtInput08.Size = New System.Drawing.Size(103, 22)
        Me.txtInput08.TabIndex = 8
        Me.txtInput08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInput09
        '
        Me.txtInput09.BackColor = System.Drawing.Color.White
        Me.txtInput09.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput09.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput09.Location = New System.Drawing.Point(111, 239)
        Me.txtInput09.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput09.MaxLength = 20
        Me.txtInput09.Name = "txtInput09"
        Me.txtInput09.Size = New System.Drawing.Size(103, 22)
        Me.txtInput09.TabIndex = 9
        Me.txtInput09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpTax
        '
        Me.grpTax.Controls.Add(Me.rdoTax4)
        Me.grpTax.Controls.Add(Me.rdoTax3)
        Me.grpTax.Controls.Add(Me.rdoTax2)
        Me.grpTax.Controls.Add(Me.rdoTax1)
        Me.grpTax.Controls.Add(Me.rdoTax0)
        Me.grpTax.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpTax.Location = New System.Drawing.Point(223, 158)
        Me.grpTax.Name = "grpTax"
        Me.grpTax.Size = New System.Drawing.Size(164, 102)
        Me.grpTax.TabIndex = 21
        Me.grpTax.TabStop = False
        Me.grpTax.Text = "消費税処理"
        '
        'rdoTax4
        '
        Me.rdoTax4.AutoSize = True
        Me.rdoTax4.Location = New System.Drawing.Point(94, 51)
        Me.rdoTax4.Name = "rdoTax4"
        Me.rdoTax4.Size = New System.Drawing.Size(55, 19)
        Me.rdoTax4.TabIndex = 4
        Me.rdoTax4.Text = "税込"
        Me.rdoTax4.UseVisualStyleBackColor = True
        '
        'rdoTax3
        '
        Me.rdoTax3.AutoSize = True
        Me.rdoTax3.Location = New System.Drawing.Point(94, 26)
        Me.rdoTax3.Name = "rdoTax3"
        Me.rdoTax3.Size = New System.Drawing.Size(64, 19)
        Me.rdoTax3.TabIndex = 3
        Me.rdoTax3.Text = "しない"
        Me.rdoTax3.UseVisualStyleBackColor = True
        '
        'rdoTax2
        '
        Me.rdoTax2.AutoSize = True
        Me.rdoTax2.Location = New System.Drawing.Point(15, 76)
        Me.rdoTax2.Name = "rdoTax2"
        Me.rdoTax2.Size = New System.Drawing.Size(70, 19)
        Me.rdoTax2.TabIndex = 2
        Me.rdoTax2.Text = "明細毎"
        Me.rdoTax2.UseVisualStyleBackColor = True
        '
        'rdoTax1
        '
        Me.rdoTax1.AutoSize = True
        Me.rdoTax1.Location = New System.Drawing.Point(15, 51)
        Me.rdoTax1.Name = "rdoTax1"
        Me.rdoTax1.Size = New System.Drawing.Size(70, 19)
        Me.rdoTax1.TabIndex = 1
        Me.rdoTax1.Text = "伝票毎"
        Me.rdoTax1.UseVisualStyleBackColor = True
        '
        'rdoTax0
        '
        Me.rdoTax0.AutoSize = True
        Me.rdoTax0.Checked = True
        Me.rdoTax0.Location = New System.Drawing.Point(15, 26)
        Me.rdoTax0.Name = "rdoTax0"
        Me.rdoTax0.Size = New System.Drawing.Size(70, 19)
        Me.rdoTax0.TabIndex = 0
        Me.rdoTax0.TabStop = True
        Me.rdoTax0.Text = "請求毎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdoTax0.UseVisualStyleBackColor = True
        '
        'txtInput10
        '
        Me.txtInput10.BackColor = System.Drawing.Color.White
        Me.txtInput10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput10.Location = New System.Drawing.Point(111, 261)
        Me.txtInput10.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput10.MaxLength = 40
        Me.txtInput10.Name = "txtInput10"
        Me.txtInput10.Size = New System.Drawing.Size(275, 22)
        Me.txtInput10.TabIndex = 10
        '
        'lblLabel10
        '
        Me.lblLabel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel10.Location = New System.Drawing.Point(11, 261)
        Me.lblLabel10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel10.Name = "lblLabel10"
        Me.lblLabel10.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel10.TabIndex = 23
        Me.lblLabel10.Text = "ﾒｰﾙｱﾄﾞﾚｽ"
        Me.lblLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMaster01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 364)
        Me.Controls.Add(Me.txtInput10)
        Me.Controls.Add(Me.lblLabel10)
        Me.Controls.Add(Me.grpTax)
        Me.Controls.Add(Me.txtInput09)
        Me.Controls.Add(Me.txtInput08)
        Me.Controls.Add(Me.txtInput07)
        Me.Controls.Add(Me.txtInput06)
        Me.Controls.Add(Me.txtInput05)
        Me.Controls.Add(Me.txtInput04)
        Me.Controls.Add(Me.txtInput03)
        Me.Controls.Add(Me.txtInput02)
        Me.Controls.Add(Me.lblLabel9)
        Me.Controls.Add(Me.lblLabel8)
        Me.Controls.Add(Me.lblLabel7)
        Me.Controls.Add(Me.lblLabel6)
        Me.Controls.Add(Me.lblLabel5)
        Me.Controls.Add(Me.lblLabel4)
        Me.Controls.Add(Me.lblLabel3)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.lblEdit)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.lblCunt)
        Me.Controls.Add(Me.btnF6)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnF5)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.txtInput01)
        Me.Controls.Add(Me.lblLabel1)
        Me.Controls.Add(Me.txtInput00)
        Me.Controls.Add(Me.lblLabel0)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMaster01"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "得意先設定"
        Me.grpTax.ResumeLayout(False)
        Me.grpTax.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLabel0 As System.Windows.Forms.Label
    Friend WithEvents txtInput00 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents txtInput01 As System.Windows.Forms.TextBox
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnF6 As System.Windows.Forms.Button
    Friend WithEvents lblCunt As System.Windows.Forms.Label
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents lblEdit As System.Windows.Forms.Label
    Friend WithEvents lblLabel2 As System.Windows.Forms.Label
    Friend WithEvents lblLabel3 As System.Windows.Forms.Label
    Friend WithEvents lblLabel4 As System.Windows.Forms.Label
    Friend WithEvents lblLabel5 As System.Windows.Forms.Label
    Friend WithEvents lblLabel6 As System.Windows.Forms.Label
    Friend WithEvents lblLabel7 As System.Windows.Forms.Label
    Friend WithEvents lblLabel8 As System.Windows.Forms.Label
    Friend WithEvents lblLabel9 As System.Windows.Forms.Label
    Friend WithEvents txtInput02 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput03 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput04 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput05 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput06 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput07 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput08 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput09 As System.Windows.Forms.TextBox
    Friend WithEvents grpTax As System.Windows.Forms.GroupBox
    Friend WithEvents rdoTax1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTax0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTax4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTax3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTax2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtInput10 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel10 As System.Windows.Forms.Label
End Class
