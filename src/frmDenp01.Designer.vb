<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDenp01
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNo0 = New System.Windows.Forms.Label()
        Me.txtInput0 = New System.Windows.Forms.TextBox()
        Me.txtInput1 = New System.Windows.Forms.TextBox()
        Me.txtInput2 = New System.Windows.Forms.TextBox()
        Me.txtInput3 = New System.Windows.Forms.TextBox()
        Me.lblTokui = New System.Windows.Forms.Label()
        Me.lblSeikyu = New System.Windows.Forms.Label()
        Me.txtScode0 = New System.Windows.Forms.TextBox()
        Me.txtHinmei0 = New System.Windows.Forms.TextBox()
        Me.txtSuryo0 = New System.Windows.Forms.TextBox()
        Me.txtTanka0 = New System.Windows.Forms.TextBox()
        Me.txtKin0 = New System.Windows.Forms.TextBox()
        Me.txtScode1 = New System.Windows.Forms.TextBox()
        Me.txtHinmei1 = New System.Windows.Forms.TextBox()
        Me.txtSuryo1 = New System.Windows.Forms.TextBox()
        Me.txtTanka1 = New System.Windows.Forms.TextBox()
        Me.txtKin1 = New System.Windows.Forms.TextBox()
        Me.txtScode2 = New System.Windows.Forms.TextBox()
        Me.txtHinmei2 = New System.Windows.Forms.TextBox()
        Me.txtSuryo2 = New System.Windows.Forms.TextBox()
        Me.txtTanka2 = New System.Windows.Forms.TextBox()
        Me.txtKin2 = New System.Windows.Forms.TextBox()
        Me.txtScode3 = New System.Windows.Forms.TextBox()
        Me.txtHinmei3 = New System.Windows.Forms.TextBox()
        Me.txtSuryo3 = New System.Windows.Forms.TextBox()
        Me.txtTanka3 = New System.Windows.Forms.TextBox()
        Me.txtKin3 = New System.Windows.Forms.TextBox()
        Me.txtScode4 = New System.Windows.Forms.TextBox()
        Me.txtHinmei4 = New System.Windows.Forms.TextBox()
        Me.txtSuryo4 = New System.Windows.Forms.TextBox()
        Me.txtTanka4 = New System.Windows.Forms.TextBox()
        Me.txtKin4 = New System.Windows.Forms.TextBox()
        Me.txtScode5 = New System.Windows.Forms.TextBox()
        Me.txtHinmei5 = New System.Windows.Forms.TextBox()
        Me.txtSuryo5 = New System.Windows.Forms.TextBox()
        Me.txtTanka5 = New System.Windows.Forms.TextBox()
        Me.txtKin5 = New System.Windows.Forms.TextBox()
        Me.txtScode6 = New System.Windows.Forms.TextBox()
        Me.txtHinmei6 = New System.Windows.Forms.TextBox()
        Me.txtSuryo6 = New System.Windows.Forms.TextBox()
        Me.txtTanka6 = New System.Windows.Forms.TextBox()
        Me.txtKin6 = New System.Windows.Forms.TextBox()
        Me.txtScode7 = New System.Windows.Forms.TextBox()
        Me.txtHinmei7 = New System.Windows.Forms.TextBox()
        Me.txtSuryo7 = New System.Windows.Forms.TextBox()
        Me.txtTanka7 = New System.Windows.Forms.TextBox()
        Me.txtKin7 = New System.Windows.Forms.TextBox()
        Me.txtScode8 = New System.Windows.Forms.TextBox()
        Me.txtHinmei8 = New System.Windows.Forms.TextBox()
        Me.txtSuryo8 = New System.Windows.Forms.TextBox()
        Me.txtTanka8 = New System.Windows.Forms.TextBox()
        Me.txtKin8 = New System.Windows.Forms.TextBox()
        Me.lblHelpMsg = New System.Windows.Forms.Label()
        Me.lblNo1 = New System.Windows.Forms.Label()
        Me.lblNo3 = New System.Windows.Forms.Label()
        Me.lblNo4 = New System.Windows.Forms.Label()
        Me.lblNo5 = New System.Windows.Forms.Label()
        Me.lblNo6 = New System.Windows.Forms.Label()
        Me.lblNo7 = New System.Windows.Forms.Label()
        Me.lblNo8 = New System.Windows.Forms.Label()
        Me.lblNo9 = New System.Windows.Forms.Label()
        Me.rdoAdd = New System.Windows.Forms.RadioButton()
        Me.rdoEdit = New System.Windows.Forms.RadioButton()
        Me.lblNo2 = New System.Windows.Forms.Label()
        Me.txtScode9 = New System.Windows.Forms.TextBox()
        Me.txtHinmei9 = New System.Windows.Forms.TextBox()
        Me.txtSuryo9 = New System.Windows.Forms.TextBox()
        Me.txtTanka9 = New System.Windows.Forms.TextBox()
        Me.txtKin9 = New System.Windows.Forms.TextBox()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF3 = New System.Windows.Forms.Button()
        Me.btnF4 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.pbrProg = New System.Windows.Forms.ProgressBar()
        Me.lblZeiKin = New System.Windows.Forms.Label()
        Me.lblZei = New System.Windows.Forms.Label()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTaxMes = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(36, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "伝票番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(36, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "伝票日付"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(245, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "請求先"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(245, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 22)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "売上先"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(35, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "商品コード"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(134, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(268, 22)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "商品名・摘要"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(401, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 22)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "数量"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(500, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 22)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "単価"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(599, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 22)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "金額"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo0
        '
        Me.lblNo0.Location = New System.Drawing.Point(2, 115)
        Me.lblNo0.Name = "lblNo0"
        Me.lblNo0.Size = New System.Drawing.Size(30, 22)
        Me.lblNo0.TabIndex = 9
        Me.lblNo0.Text = "No"
        Me.lblNo0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput0
        '
        Me.txtInput0.BackColor = System.Drawing.Color.White
        Me.txtInput0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput0.Location = New System.Drawing.Point(136, 32)
        Me.txtInput0.Name = "txtInput0"
        Me.txtInput0.Size = New System.Drawing.Size(99, 22)
        Me.txtInput0.TabIndex = 0
        Me.txtInput0.TabStop = False
        '
        'txtInput1
        '
        Me.txtInput1.BackColor = System.Drawing.Color.White
        Me.txtInput1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput1.Location = New System.Drawing.Point(136, 55)
        Me.txtInput1.MaxLength = 6
        Me.txtInput1.Name = "txtInput1"
        Me.txtInput1.Size = New System.Drawing.Size(99, 22)
        Me.txtInput1.TabIndex = 1
        '
        'txtInput2
        '
        Me.txtInput2.BackColor = System.Drawing.Color.White
        Me.txtInput2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput2.Location = New System.Drawing.Point(345, 32)
        Me.txtInput2.MaxLength = 8
        Me.txtInput2.Name = "txtInput2"
        Me.txtInput2.Size = New System.Drawing.Size(99, 22)
        Me.txtInput2.TabIndex = 2
        '
        'txtInput3
        '
        Me.txtInput3.BackColor = System.Drawing.Color.White
        Me.txtInput3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput3.Location = New System.Drawing.Point(345, 55)
        Me.txtInput3.MaxLength = 8
        Me.txtInput3.Name = "txtInput3"
        Me.txtInput3.Size = New System.Drawing.Size(99, 22)
        Me.txtInput3.TabIndex = 3
        '
        'lblTokui
        '
        Me.lblTokui.BackColor = System.Drawing.Color.White
        Me.lblTokui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTokui.Location = New System.Drawing.Point(445, 32)
        Me.lblTokui.Name = "lblTokui"
        Me.lblTokui.Size = New System.Drawing.Size(245, 22)
        Me.lblTokui.TabIndex = 14
        Me.lblTokui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeikyu
        '
        Me.lblSeikyu.BackColor = System.Drawing.Color.White
        Me.lblSeikyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeikyu.Location = New System.Drawing.Point(445, 55)
        Me.lblSeikyu.Name = "lblSeikyu"
        Me.lblSeikyu.Size = New System.Drawing.Size(245, 22)
        Me.lblSeikyu.TabIndex = 15
        Me.lblSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtScode0
        '
        Me.txtScode0.BackColor = System.Drawing.Color.White
        Me.txtScode0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode0.Location = New System.Drawing.Point(35, 115)
        Me.txtScode0.MaxLength = 8
        Me.txtScode0.Name = "txtScode0"
        Me.txtScode0.Size = New System.Drawing.Size(100, 22)
        Me.txtScode0.TabIndex = 4
        '
        'txtHinmei0
        '
        Me.txtHinmei0.BackColor = System.Drawing.Color.White
        Me.txtHinmei0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei0.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei0.Location = New System.Drawing.Point(134, 115)
        Me.txtHinmei0.MaxLength = 50
        Me.txtHinmei0.Name = "txtHinmei0"
        Me.txtHinmei0.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei0.TabIndex = 5
        '
        'txtSuryo0
        '
        Me.txtSuryo0.BackColor = System.Drawing.Color.White
        Me.txtSuryo0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo0.Location = New System.Drawing.Point(401, 115)
        Me.txtSuryo0.Name = "txtSuryo0"
        Me.txtSuryo0.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo0.TabIndex = 6
        Me.txtSuryo0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka0
        '
        Me.txtTanka0.BackColor = System.Drawing.Color.White
        Me.txtTanka0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka0.Location = New System.Drawing.Point(500, 115)
        Me.txtTanka0.Name = "txtTanka0"
        Me.txtTanka0.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka0.TabIndex = 7
        Me.txtTanka0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin0
        '
        Me.txtKin0.BackColor = System.Drawing.Color.White
        Me.txtKin0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin0.Location = New System.Drawing.Point(599, 115)
        Me.txtKin0.Name = "txtKin0"
        Me.txtKin0.Size = New System.Drawing.Size(100, 22)
        Me.txtKin0.TabIndex = 8
        Me.txtKin0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode1
        '
        Me.txtScode1.BackColor = System.Drawing.Color.White
        Me.txtScode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode1.Location = New System.Drawing.Point(35, 140)
        Me.txtScode1.MaxLength = 8
        Me.txtScode1.Name = "txtScode1"
        Me.txtScode1.Size = New System.Drawing.Size(100, 22)
        Me.txtScode1.TabIndex = 9
        '
        'txtHinmei1
        '
        Me.txtHinmei1.BackColor = System.Drawing.Color.White
        Me.txtHinmei1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei1.Location = New System.Drawing.Point(134, 140)
        Me.txtHinmei1.MaxLength = 50
        Me.txtHinmei1.Name = "txtHinmei1"
        Me.txtHinmei1.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei1.TabIndex = 10
        '
        'txtSuryo1
        '
        Me.txtSuryo1.BackColor = System.Drawing.Color.White
        Me.txtSuryo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo1.Location = New System.Drawing.Point(401, 140)
        Me.txtSuryo1.Name = "txtSuryo1"
        Me.txtSuryo1.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo1.TabIndex = 11
        Me.txtSuryo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka1
        '
        Me.txtTanka1.BackColor = System.Drawing.Color.White
        Me.txtTanka1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka1.Location = New System.Drawing.Point(500, 140)
        Me.txtTanka1.Name = "txtTanka1"
        Me.txtTanka1.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka1.TabIndex = 12
        Me.txtTanka1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin1
        '
        Me.txtKin1.BackColor = System.Drawing.Color.White
        Me.txtKin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin1.Location = New System.Drawing.Point(599, 140)
        Me.txtKin1.Name = "txtKin1"
        Me.txtKin1.Size = New System.Drawing.Size(100, 22)
        Me.txtKin1.TabIndex = 13
        Me.txtKin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode2
        '
        Me.txtScode2.BackColor = System.Drawing.Color.White
        Me.txtScode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode2.Location = New System.Drawing.Point(35, 165)
        Me.txtScode2.MaxLength = 8
        Me.txtScode2.Name = "txtScode2"
        Me.txtScode2.Size = New System.Drawing.Size(100, 22)
        Me.txtScode2.TabIndex = 14
        '
        'txtHinmei2
        '
        Me.txtHinmei2.BackColor = System.Drawing.Color.White
        Me.txtHinmei2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei2.Location = New System.Drawing.Point(134, 165)
        Me.txtHinmei2.MaxLength = 50
        Me.txtHinmei2.Name = "txtHinmei2"
        Me.txtHinmei2.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei2.TabIndex = 15
        '
        'txtSuryo2
        '
        Me.txtSuryo2.BackColor = System.Drawing.Color.White
        Me.txtSuryo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo2.Location = New System.Drawing.Point(401, 165)
        Me.txtSuryo2.Name = "txtSuryo2"
        Me.txtSuryo2.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo2.TabIndex = 16
        Me.txtSuryo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka2
        '
        Me.txtTanka2.BackColor = System.Drawing.Color.White
        Me.txtTanka2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka2.Location = New System.Drawing.Point(500, 165)
        Me.txtTanka2.Name = "txtTanka2"
        Me.txtTanka2.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka2.TabIndex = 17
        Me.txtTanka2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin2
        '
        Me.txtKin2.BackColor = System.Drawing.Color.White
        Me.txtKin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin2.Location = New System.Drawing.Point(599, 165)
        Me.txtKin2.Name = "txtKin2"
        Me.txtKin2.Size = New System.Drawing.Size(100, 22)
        Me.txtKin2.TabIndex = 18
        Me.txtKin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode3
        '
        Me.txtScode3.BackColor = System.Drawing.Color.White
        Me.txtScode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode3.Location = New System.Drawing.Point(35, 190)
        Me.txtScode3.MaxLength = 8
        Me.txtScode3.Name = "txtScode3"
        Me.txtScode3.Size = New System.Drawing.Size(100, 22)
        Me.txtScode3.TabIndex = 24
        '
        'txtHinmei3
        '
        Me.txtHinmei3.BackColor = System.Drawing.Color.White
        Me.txtHinmei3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei3.Location = New System.Drawing.Point(134, 190)
        Me.txtHinmei3.MaxLength = 50
        Me.txtHinmei3.Name = "txtHinmei3"
        Me.txtHinmei3.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei3.TabIndex = 25
        '
        'txtSuryo3
        '
        Me.txtSuryo3.BackColor = System.Drawing.Color.White
        Me.txtSuryo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo3.Location = New System.Drawing.Point(401, 190)
        Me.txtSuryo3.Name = "txtSuryo3"
        Me.txtSuryo3.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo3.TabIndex = 26
        Me.txtSuryo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka3
        '
        Me.txtTanka3.BackColor = System.Drawing.Color.White
        Me.txtTanka3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka3.Location = New System.Drawing.Point(500, 190)
        Me.txtTanka3.Name = "txtTanka3"
        Me.txtTanka3.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka3.TabIndex = 27
        Me.txtTanka3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin3
        '
        Me.txtKin3.BackColor = System.Drawing.Color.White
        Me.txtKin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin3.Location = New System.Drawing.Point(599, 190)
        Me.txtKin3.Name = "txtKin3"
        Me.txtKin3.Size = New System.Drawing.Size(100, 22)
        Me.txtKin3.TabIndex = 28
        Me.txtKin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode4
        '
        Me.txtScode4.BackColor = System.Drawing.Color.White
        Me.txtScode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode4.Location = New System.Drawing.Point(35, 215)
        Me.txtScode4.MaxLength = 8
        Me.txtScode4.Name = "txtScode4"
        Me.txtScode4.Size = New System.Drawing.Size(100, 22)
        Me.txtScode4.TabIndex = 29
        '
        'txtHinmei4
        '
        Me.txtHinmei4.BackColor = System.Drawing.Color.White
        Me.txtHinmei4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei4.Location = New System.Drawing.Point(134, 215)
        Me.txtHinmei4.MaxLength = 50
        Me.txtHinmei4.Name = "txtHinmei4"
        Me.txtHinmei4.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei4.TabIndex = 30
        '
        'txtSuryo4
        '
        Me.txtSuryo4.BackColor = System.Drawing.Color.White
        Me.txtSuryo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo4.Location = New System.Drawing.Point(401, 215)
        Me.txtSuryo4.Name = "txtSuryo4"
        Me.txtSuryo4.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo4.TabIndex = 31
        Me.txtSuryo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka4
        '
        Me.txtTanka4.BackColor = System.Drawing.Color.White
        Me.txtTanka4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka4.Location = New System.Drawing.Point(500, 215)
        Me.txtTanka4.Name = "txtTanka4"
        Me.txtTanka4.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka4.TabIndex = 32
        Me.txtTanka4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin4
        '
        Me.txtKin4.BackColor = System.Drawing.Color.White
        Me.txtKin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin4.Location = New System.Drawing.Point(599, 215)
        Me.txtKin4.Name = "txtKin4"
        Me.txtKin4.Size = New System.Drawing.Size(100, 22)
        Me.txtKin4.TabIndex = 33
        Me.txtKin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode5
        '
        Me.txtScode5.BackColor = System.Drawing.Color.White
        Me.txtScode5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode5.Location = New System.Drawing.Point(35, 240)
        Me.txtScode5.MaxLength = 8
        Me.txtScode5.Name = "txtScode5"
        Me.txtScode5.Size = New System.Drawing.Size(100, 22)
        Me.txtScode5.TabIndex = 34
        '
        'txtHinmei5
        '
        Me.txtHinmei5.BackColor = System.Drawing.Color.White
        Me.txtHinmei5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei5.Location = New System.Drawing.Point(134, 240)
        Me.txtHinmei5.MaxLength = 50
        Me.txtHinmei5.Name = "txtHinmei5"
        Me.txtHinmei5.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei5.TabIndex = 35
        '
        'txtSuryo5
        '
        Me.txtSuryo5.BackColor = System.Drawing.Color.White
        Me.txtSuryo5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo5.Location = New System.Drawing.Point(401, 240)
        Me.txtSuryo5.Name = "txtSuryo5"
        Me.txtSuryo5.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo5.TabIndex = 36
        Me.txtSuryo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka5
        '
        Me.txtTanka5.BackColor = System.Drawing.Color.White
        Me.txtTanka5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka5.Location = New System.Drawing.Point(500, 240)
        Me.txtTanka5.Name = "txtTanka5"
        Me.txtTanka5.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka5.TabIndex = 37
        Me.txtTanka5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin5
        '
        Me.txtKin5.BackColor = System.Drawing.Color.White
        Me.txtKin5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin5.Location = New System.Drawing.Point(599, 240)
        Me.txtKin5.Name = "txtKin5"
        Me.txtKin5.Size = New System.Drawing.Size(100, 22)
        Me.txtKin5.TabIndex = 38
        Me.txtKin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode6
        '
        Me.txtScode6.BackColor = System.Drawing.Color.White
        Me.txtScode6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode6.Location = New System.Drawing.Point(35, 265)
        Me.txtScode6.MaxLength = 8
        Me.txtScode6.Name = "txtScode6"
        Me.txtScode6.Size = New System.Drawing.Size(100, 22)
        Me.txtScode6.TabIndex = 39
        '
        'txtHinmei6
        '
        Me.txtHinmei6.BackColor = System.Drawing.Color.White
        Me.txtHinmei6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei6.Location = New System.Drawing.Point(134, 265)
        Me.txtHinmei6.MaxLength = 50
        Me.txtHinmei6.Name = "txtHinmei6"
        Me.txtHinmei6.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei6.TabIndex = 40
        '
        'txtSuryo6
        '
        Me.txtSuryo6.BackColor = System.Drawing.Color.White
        Me.txtSuryo6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo6.Location = New System.Drawing.Point(401, 265)
        Me.txtSuryo6.Name = "txtSuryo6"
        Me.txtSuryo6.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo6.TabIndex = 41
        Me.txtSuryo6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka6
        '
        Me.txtTanka6.BackColor = System.Drawing.Color.White
        Me.txtTanka6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka6.Location = New System.Drawing.Point(500, 265)
        Me.txtTanka6.Name = "txtTanka6"
        Me.txtTanka6.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka6.TabIndex = 42
        Me.txtTanka6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin6
        '
        Me.txtKin6.BackColor = System.Drawing.Color.White
        Me.txtKin6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin6.Location = New System.Drawing.Point(599, 265)
        Me.txtKin6.Name = "txtKin6"
        Me.txtKin6.Size = New System.Drawing.Size(100, 22)
        Me.txtKin6.TabIndex = 43
        Me.txtKin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode7
        '
        Me.txtScode7.BackColor = System.Drawing.Color.White
        Me.txtScode7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode7.Location = New System.Drawing.Point(35, 290)
        Me.txtScode7.MaxLength = 8
        Me.txtScode7.Name = "txtScode7"
        Me.txtScode7.Size = New System.Drawing.Size(100, 22)
        Me.txtScode7.TabIndex = 44
        '
        'txtHinmei7
        '
        Me.txtHinmei7.BackColor = System.Drawing.Color.White
        Me.txtHinmei7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei7.Location = New System.Drawing.Point(134, 290)
        Me.txtHinmei7.MaxLength = 50
        Me.txtHinmei7.Name = "txtHinmei7"
        Me.txtHinmei7.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei7.TabIndex = 45
        '
        'txtSuryo7
        '
        Me.txtSuryo7.BackColor = System.Drawing.Color.White
        Me.txtSuryo7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo7.Location = New System.Drawing.Point(401, 290)
        Me.txtSuryo7.Name = "txtSuryo7"
        Me.txtSuryo7.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo7.TabIndex = 46
        Me.txtSuryo7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka7
        '
        Me.txtTanka7.BackColor = System.Drawing.Color.White
        Me.txtTanka7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka7.Location = New System.Drawing.Point(500, 290)
        Me.txtTanka7.Name = "txtTanka7"
        Me.txtTanka7.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka7.TabIndex = 47
        Me.txtTanka7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin7
        '
        Me.txtKin7.BackColor = System.Drawing.Color.White
        Me.txtKin7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin7.Location = New System.Drawing.Point(599, 290)
        Me.txtKin7.Name = "txtKin7"
        Me.txtKin7.Size = New System.Drawing.Size(100, 22)
        Me.txtKin7.TabIndex = 48
        Me.txtKin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScode8
        '
        Me.txtScode8.BackColor = System.Drawing.Color.White
        Me.txtScode8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode8.Location = New System.Drawing.Point(35, 315)
        Me.txtScode8.MaxLength = 8
        Me.txtScode8.Name = "txtScode8"
        Me.txtScode8.Size = New System.Drawing.Size(100, 22)
        Me.txtScode8.TabIndex = 49
        '
        'txtHinmei8
        '
        Me.txtHinmei8.BackColor = System.Drawing.Color.White
        Me.txtHinmei8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei8.Location = New System.Drawing.Point(134, 315)
        Me.txtHinmei8.MaxLength = 50
        Me.txtHinmei8.Name = "txtHinmei8"
        Me.txtHinmei8.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei8.TabIndex = 50
        '
        'txtSuryo8
        '
        Me.txtSuryo8.BackColor = System.Drawing.Color.White
        Me.txtSuryo8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo8.Location = New System.Drawing.Point(401, 315)
        Me.txtSuryo8.Name = "txtSuryo8"
        Me.txtSuryo8.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo8.TabIndex = 51
        Me.txtSuryo8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka8
        '
        Me.txtTanka8.BackColor = System.Drawing.Color.White
        Me.txtTanka8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka8.Location = New System.Drawing.Point(500, 315)
        Me.txtTanka8.Name = "txtTanka8"
        Me.txtTanka8.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka8.TabIndex = 52
        Me.txtTanka8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin8
        '
        Me.txtKin8.BackColor = System.Drawing.Color.White
        Me.txtKin8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin8.Location = New System.Drawing.Point(599, 315)
        Me.txtKin8.Name = "txtKin8"
        Me.txtKin8.Size = New System.Drawing.Size(100, 22)
        Me.txtKin8.TabIndex = 53
        Me.txtKin8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 425)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(117, 15)
        Me.lblHelpMsg.TabIndex = 61
        Me.lblHelpMsg.Text = "入力して下さい｡"
        '
        'lblNo1
        '
        Me.lblNo1.Location = New System.Drawing.Point(2, 140)
        Me.lblNo1.Name = "lblNo1"
        Me.lblNo1.Size = New System.Drawing.Size(30, 22)
        Me.lblNo1.TabIndex = 62
        Me.lblNo1.Text = "No"
        Me.lblNo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo3
        '
        Me.lblNo3.Location = New System.Drawing.Point(2, 190)
        Me.lblNo3.Name = "lblNo3"
        Me.lblNo3.Size = New System.Drawing.Size(30, 22)
        Me.lblNo3.TabIndex = 63
        Me.lblNo3.Text = "No"
        Me.lblNo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo4
        '
        Me.lblNo4.Location = New System.Drawing.Point(2, 215)
        Me.lblNo4.Name = "lblNo4"
        Me.lblNo4.Size = New System.Drawing.Size(30, 22)
        Me.lblNo4.TabIndex = 64
        Me.lblNo4.Text = "No"
        Me.lblNo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo5
        '
        Me.lblNo5.Location = New System.Drawing.Point(2, 240)
        Me.lblNo5.Name = "lblNo5"
        Me.lblNo5.Size = New System.Drawing.Size(30, 22)
        Me.lblNo5.TabIndex = 65
        Me.lblNo5.Text = "No"
        Me.lblNo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo6
        '
        Me.lblNo6.Location = New System.Drawing.Point(2, 265)
        Me.lblNo6.Name = "lblNo6"
        Me.lblNo6.Size = New System.Drawing.Size(30, 22)
        Me.lblNo6.TabIndex = 66
        Me.lblNo6.Text = "No"
        Me.lblNo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo7
        '
        Me.lblNo7.Location = New System.Drawing.Point(2, 290)
        Me.lblNo7.Name = "lblNo7"
        Me.lblNo7.Size = New System.Drawing.Size(30, 22)
        Me.lblNo7.TabIndex = 67
        Me.lblNo7.Text = "No"
        Me.lblNo7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo8
        '
        Me.lblNo8.Location = New System.Drawing.Point(2, 315)
        Me.lblNo8.Name = "lblNo8"
        Me.lblNo8.Size = New System.Drawing.Size(30, 22)
        Me.lblNo8.TabIndex = 68
        Me.lblNo8.Text = "No"
        Me.lblNo8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo9
        '
        Me.lblNo9.Location = New System.Drawing.Point(2, 340)
        Me.lblNo9.Name = "lblNo9"
        Me.lblNo9.Size = New System.Drawing.Size(30, 22)
        Me.lblNo9.TabIndex = 69
        Me.lblNo9.Text = "No"
        Me.lblNo9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoAdd
        '
        Me.rdoAdd.AutoSize = True
        Me.rdoAdd.Location = New System.Drawing.Point(39, 10)
        Me.rdoAdd.Name = "rdoAdd"
        Me.rdoAdd.Size = New System.Drawing.Size(55, 19)
        Me.rdoAdd.TabIndex = 70
        Me.rdoAdd.Text = "新規"
        Me.rdoAdd.UseVisualStyleBackColor = True
        '
        'rdoEdit
        '
        Me.rdoEdit.AutoSize = True
        Me.rdoEdit.Location = New System.Drawing.Point(110, 10)
        Me.rdoEdit.Name = "rdoEdit"
        Me.rdoEdit.Size = New System.Drawing.Size(55, 19)
        Me.rdoEdit.TabIndex = 71
        Me.rdoEdit.Text = "編集"
        Me.rdoEdit.UseVisualStyleBackColor = True
        '
        'lblNo2
        '
        Me.lblNo2.Location = New System.Drawing.Point(2, 165)
        Me.lblNo2.Name = "lblNo2"
        Me.lblNo2.Size = New System.Drawing.Size(30, 22)
        Me.lblNo2.TabIndex = 72
        Me.lblNo2.Text = "No"
        Me.lblNo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScode9
        '
        Me.txtScode9.BackColor = System.Drawing.Color.White
        Me.txtScode9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScode9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtScode9.Location = New System.Drawing.Point(35, 340)
        Me.txtScode9.MaxLength = 8
        Me.txtScode9.Name = "txtScode9"
        Me.txtScode9.Size = New System.Drawing.Size(100, 22)
        Me.txtScode9.TabIndex = 54
        '
        'txtHinmei9
        '
        Me.txtHinmei9.BackColor = System.Drawing.Color.White
        Me.txtHinmei9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHinmei9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHinmei9.Location = New System.Drawing.Point(134, 340)
        Me.txtHinmei9.MaxLength = 50
        Me.txtHinmei9.Name = "txtHinmei9"
        Me.txtHinmei9.Size = New System.Drawing.Size(268, 22)
        Me.txtHinmei9.TabIndex = 55
        '
        'txtSuryo9
        '
        Me.txtSuryo9.BackColor = System.Drawing.Color.White
        Me.txtSuryo9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuryo9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuryo9.Location = New System.Drawing.Point(401, 340)
        Me.txtSuryo9.Name = "txtSuryo9"
        Me.txtSuryo9.Size = New System.Drawing.Size(100, 22)
        Me.txtSuryo9.TabIndex = 56
        Me.txtSuryo9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTanka9
        '
        Me.txtTanka9.BackColor = System.Drawing.Color.White
        Me.txtTanka9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTanka9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTanka9.Location = New System.Drawing.Point(500, 340)
        Me.txtTanka9.Name = "txtTanka9"
        Me.txtTanka9.Size = New System.Drawing.Size(100, 22)
        Me.txtTanka9.TabIndex = 57
        Me.txtTanka9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKin9
        '
        Me.txtKin9.BackColor = System.Drawing.Color.White
        Me.txtKin9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin9.Location = New System.Drawing.Point(599, 340)
        Me.txtKin9.Name = "txtKin9"
        Me.txtKin9.Size = New System.Drawing.Size(100, 22)
        Me.txtKin9.TabIndex = 58
        Me.txtKin9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnF1
        '
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 396)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(119, 25)
        Me.btnF1.TabIndex = 73
        Me.btnF1.TabStop = False
        Me.btnF1.Text = "登録(F1)"
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF2.Location = New System.Drawing.Point(131, 396)
        Me.btnF2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(119, 25)
        Me.btnF2.TabIndex = 74
        Me.btnF2.TabStop = False
        Me.btnF2.Text = "行挿入(F2)"
        Me.btnF2.UseVisualStyleBackColor = True
        '
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(251, 396)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(119, 25)
        Me.btnF3.TabIndex = 75
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "伝票削除(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'btnF4
        '
        Me.btnF4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF4.Location = New System.Drawing.Point(371, 396)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(119, 25)
        Me.btnF4.TabIndex = 76
        Me.btnF4.TabStop = False
        Me.btnF4.Text = "行削除(F4)"
        Me.btnF4.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF5.Location = New System.Drawing.Point(491, 396)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(119, 25)
        Me.btnF5.TabIndex = 77
        Me.btnF5.TabStop = False
        Me.btnF5.Text = "参照(F5)"
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(599, 365)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(99, 22)
        Me.lblTotal.TabIndex = 78
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(500, 365)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 22)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "合計金額"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTax
        '
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTax.Location = New System.Drawing.Point(136, 365)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(100, 22)
        Me.lblTax.TabIndex = 80
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbrProg
        '
        Me.pbrProg.Location = New System.Drawing.Point(1, 443)
        Me.pbrProg.Name = "pbrProg"
        Me.pbrProg.Size = New System.Drawing.Size(707, 10)
        Me.pbrProg.TabIndex = 82
        Me.pbrProg.Visible = False
        '
        'lblZeiKin
        '
        Me.lblZeiKin.Location = New System.Drawing.Point(303, 365)
        Me.lblZeiKin.Name = "lblZeiKin"
        Me.lblZeiKin.Size = New System.Drawing.Size(99, 22)
        Me.lblZeiKin.TabIndex = 83
        Me.lblZeiKin.Text = "外税消費税"
        Me.lblZeiKin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZei
        '
        Me.lblZei.BackColor = System.Drawing.Color.White
        Me.lblZei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZei.Location = New System.Drawing.Point(402, 365)
        Me.lblZei.Name = "lblZei"
        Me.lblZei.Size = New System.Drawing.Size(99, 22)
        Me.lblZei.TabIndex = 84
        Me.lblZei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(590, 6)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(100, 22)
        Me.lblPage.TabIndex = 85
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(35, 365)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 22)
        Me.Label11.TabIndex = 86
        Me.Label11.Text = "消費税計算"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaxMes
        '
        Me.lblTaxMes.AutoSize = True
        Me.lblTaxMes.ForeColor = System.Drawing.Color.Red
        Me.lblTaxMes.Location = New System.Drawing.Point(219, 13)
        Me.lblTaxMes.Name = "lblTaxMes"
        Me.lblTaxMes.Size = New System.Drawing.Size(0, 15)
        Me.lblTaxMes.TabIndex = 87
        '
        'frmDenp01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 454)
        Me.Controls.Add(Me.lblTaxMes)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.lblZei)
        Me.Controls.Add(Me.lblZeiKin)
        Me.Controls.Add(Me.pbrProg)
        Me.Controls.Add(Me.lblTax)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnF5)
        Me.Controls.Add(Me.btnF4)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.btnF2)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.txtKin9)
        Me.Controls.Add(Me.txtTanka9)
        Me.Controls.Add(Me.txtSuryo9)
        Me.Controls.Add(Me.txtHinmei9)
        Me.Controls.Add(Me.txtScode9)
        Me.Controls.Add(Me.lblNo2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rdoEdit)
        Me.Controls.Add(Me.rdoAdd)
        Me.Controls.Add(Me.lblNo9)
        Me.Controls.Add(Me.lblNo8)
        Me.Controls.Add(Me.lblNo7)
        Me.Controls.Add(Me.lblNo6)
        Me.Controls.Add(Me.lblNo5)
        Me.Controls.Add(Me.lblNo4)
        Me.Controls.Add(Me.lblNo3)
        Me.Controls.Add(Me.lblNo1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.txtKin8)
        Me.Controls.Add(Me.txtTanka8)
        Me.Controls.Add(Me.txtSuryo8)
        Me.Controls.Add(Me.txtHinmei8)
        Me.Controls.Add(Me.txtScode8)
        Me.Controls.Add(Me.txtKin7)
        Me.Controls.Add(Me.txtTanka7)
        Me.Controls.Add(Me.txtSuryo7)
        Me.Controls.Add(Me.txtHinmei7)
        Me.Controls.Add(Me.txtScode7)
        Me.Controls.Add(Me.txtKin6)
        Me.Controls.Add(Me.txtTanka6)
        Me.Controls.Add(Me.txtSuryo6)
        Me.Controls.Add(Me.txtHinmei6)
        Me.Controls.Add(Me.txtScode6)
        Me.Controls.Add(Me.txtKin5)
        Me.Controls.Add(Me.txtTanka5)
        Me.Controls.Add(Me.txtSuryo5)
        Me.Controls.Add(Me.txtHinmei5)
        Me.Controls.Add(Me.txtScode5)
        Me.Controls.Add(Me.txtKin4)
        Me.Controls.Add(Me.txtTanka4)
        Me.Controls.Add(Me.txtSuryo4)
        Me.Controls.Add(Me.txtHinmei4)
        Me.Controls.Add(Me.txtScode4)
        Me.Controls.Add(Me.txtKin3)
        Me.Controls.Add(Me.txtTanka3)
        Me.Controls.Add(Me.txtSuryo3)
        Me.Controls.Add(Me.txtHinmei3)
        Me.Controls.Add(Me.txtScode3)
        Me.Controls.Add(Me.txtKin2)
        Me.Controls.Add(Me.txtTanka2)
        Me.Controls.Add(Me.txtSuryo2)
        Me.Controls.Add(Me.txtHinmei2)
        Me.Controls.Add(Me.txtScode2)
        Me.Controls.Add(Me.txtKin1)
        Me.Controls.Add(Me.txtTanka1)
        Me.Controls.Add(Me.txtSuryo1)
        Me.Controls.Add(Me.txtHinmei1)
        Me.Controls.Add(Me.txtScode1)
        Me.Controls.Add(Me.txtKin0)
        Me.Controls.Add(Me.txtTanka0)
        Me.Controls.Add(Me.txtSuryo0)
        Me.Controls.Add(Me.txtHinmei0)
        Me.Controls.Add(Me.txtScode0)
        Me.Controls.Add(Me.lblSeikyu)
        Me.Controls.Add(Me.lblTokui)
        Me.Controls.Add(Me.txtInput3)
        Me.Controls.Add(Me.txtInput2)
        Me.Controls.Add(Me.txtInput1)
        Me.Controls.Add(Me.txtInput0)
        Me.Controls.Add(Me.lblNo0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDenp01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "売上伝票入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblNo0 As System.Windows.Forms.Label
    Friend WithEvents txtInput0 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput1 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTokui As System.Windows.Forms.Label
    Friend WithEvents lblSeikyu As System.Windows.Forms.Label
    Friend WithEvents txtScode0 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei0 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo0 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka0 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin0 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode1 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin1 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode3 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin3 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode4 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin4 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode5 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo5 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka5 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin5 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode6 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei6 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo6 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka6 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin6 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode7 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei7 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo7 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka7 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin7 As System.Windows.Forms.TextBox
    Friend WithEvents txtScode8 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei8 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo8 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka8 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin8 As System.Windows.Forms.TextBox
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents lblNo1 As System.Windows.Forms.Label
    Friend WithEvents lblNo3 As System.Windows.Forms.Label
    Friend WithEvents lblNo4 As System.Windows.Forms.Label
    Friend WithEvents lblNo5 As System.Windows.Forms.Label
    Friend WithEvents lblNo6 As System.Windows.Forms.Label
    Friend WithEvents lblNo7 As System.Windows.Forms.Label
    Friend WithEvents lblNo8 As System.Windows.Forms.Label
    Friend WithEvents lblNo9 As System.Windows.Forms.Label
    Friend WithEvents rdoAdd As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEdit As System.Windows.Forms.RadioButton
    Friend WithEvents lblNo2 As System.Windows.Forms.Label
    Friend WithEvents txtScode9 As System.Windows.Forms.TextBox
    Friend WithEvents txtHinmei9 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuryo9 As System.Windows.Forms.TextBox
    Friend WithEvents txtTanka9 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin9 As System.Windows.Forms.TextBox
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents btnF2 As System.Windows.Forms.Button
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents btnF4 As System.Windows.Forms.Button
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents pbrProg As System.Windows.Forms.ProgressBar
    Friend WithEvents lblZeiKin As System.Windows.Forms.Label
    Friend WithEvents lblZei As System.Windows.Forms.Label
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTaxMes As System.Windows.Forms.Label
End Class
