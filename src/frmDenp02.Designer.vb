<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDenp02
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblNo0 = New System.Windows.Forms.Label
        Me.txtDate0 = New System.Windows.Forms.TextBox
        Me.txtTokui0 = New System.Windows.Forms.TextBox
        Me.txtKubun0 = New System.Windows.Forms.TextBox
        Me.txtTeki0 = New System.Windows.Forms.TextBox
        Me.txtKin0 = New System.Windows.Forms.TextBox
        Me.txtDate1 = New System.Windows.Forms.TextBox
        Me.txtTokui1 = New System.Windows.Forms.TextBox
        Me.txtKubun1 = New System.Windows.Forms.TextBox
        Me.txtTeki1 = New System.Windows.Forms.TextBox
        Me.txtKin1 = New System.Windows.Forms.TextBox
        Me.txtDate2 = New System.Windows.Forms.TextBox
        Me.txtTokui2 = New System.Windows.Forms.TextBox
        Me.txtKubun2 = New System.Windows.Forms.TextBox
        Me.txtTeki2 = New System.Windows.Forms.TextBox
        Me.txtKin2 = New System.Windows.Forms.TextBox
        Me.txtDate3 = New System.Windows.Forms.TextBox
        Me.txtTokui3 = New System.Windows.Forms.TextBox
        Me.txtKubun3 = New System.Windows.Forms.TextBox
        Me.txtTeki3 = New System.Windows.Forms.TextBox
        Me.txtKin3 = New System.Windows.Forms.TextBox
        Me.txtDate4 = New System.Windows.Forms.TextBox
        Me.txtTokui4 = New System.Windows.Forms.TextBox
        Me.txtKubun4 = New System.Windows.Forms.TextBox
        Me.txtTeki4 = New System.Windows.Forms.TextBox
        Me.txtKin4 = New System.Windows.Forms.TextBox
        Me.txtDate5 = New System.Windows.Forms.TextBox
        Me.txtTokui5 = New System.Windows.Forms.TextBox
        Me.txtKubun5 = New System.Windows.Forms.TextBox
        Me.txtTeki5 = New System.Windows.Forms.TextBox
        Me.txtKin5 = New System.Windows.Forms.TextBox
        Me.txtDate6 = New System.Windows.Forms.TextBox
        Me.txtTokui6 = New System.Windows.Forms.TextBox
        Me.txtKubun6 = New System.Windows.Forms.TextBox
        Me.txtTeki6 = New System.Windows.Forms.TextBox
        Me.txtKin6 = New System.Windows.Forms.TextBox
        Me.txtDate7 = New System.Windows.Forms.TextBox
        Me.txtTokui7 = New System.Windows.Forms.TextBox
        Me.txtKubun7 = New System.Windows.Forms.TextBox
        Me.txtTeki7 = New System.Windows.Forms.TextBox
        Me.txtKin7 = New System.Windows.Forms.TextBox
        Me.txtDate8 = New System.Windows.Forms.TextBox
        Me.txtTokui8 = New System.Windows.Forms.TextBox
        Me.txtKubun8 = New System.Windows.Forms.TextBox
        Me.txtTeki8 = New System.Windows.Forms.TextBox
        Me.txtKin8 = New System.Windows.Forms.TextBox
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.lblNo1 = New System.Windows.Forms.Label
        Me.lblNo3 = New System.Windows.Forms.Label
        Me.lblNo4 = New System.Windows.Forms.Label
        Me.lblNo5 = New System.Windows.Forms.Label
        Me.lblNo6 = New System.Windows.Forms.Label
        Me.lblNo7 = New System.Windows.Forms.Label
        Me.lblNo8 = New System.Windows.Forms.Label
        Me.lblNo9 = New System.Windows.Forms.Label
        Me.lblNo2 = New System.Windows.Forms.Label
        Me.txtDate9 = New System.Windows.Forms.TextBox
        Me.txtTokui9 = New System.Windows.Forms.TextBox
        Me.txtKubun9 = New System.Windows.Forms.TextBox
        Me.txtTeki9 = New System.Windows.Forms.TextBox
        Me.txtKin9 = New System.Windows.Forms.TextBox
        Me.btnF1 = New System.Windows.Forms.Button
        Me.btnF2 = New System.Windows.Forms.Button
        Me.btnF3 = New System.Windows.Forms.Button
        Me.btnF4 = New System.Windows.Forms.Button
        Me.btnF5 = New System.Windows.Forms.Button
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblPage = New System.Windows.Forms.Label
        Me.lblTokui0 = New System.Windows.Forms.Label
        Me.lblTokui1 = New System.Windows.Forms.Label
        Me.lblTokui2 = New System.Windows.Forms.Label
        Me.lblTokui3 = New System.Windows.Forms.Label
        Me.lblTokui4 = New System.Windows.Forms.Label
        Me.lblTokui5 = New System.Windows.Forms.Label
        Me.lblTokui6 = New System.Windows.Forms.Label
        Me.lblTokui7 = New System.Windows.Forms.Label
        Me.lblTokui8 = New System.Windows.Forms.Label
        Me.lblTokui9 = New System.Windows.Forms.Label
        Me.btnF8 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(35, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 22)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "入金日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(94, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(300, 22)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "入金先"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(392, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(280, 22)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "入金区分・摘要"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(670, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 22)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "金額"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo0
        '
        Me.lblNo0.Location = New System.Drawing.Point(2, 54)
        Me.lblNo0.Name = "lblNo0"
        Me.lblNo0.Size = New System.Drawing.Size(30, 22)
        Me.lblNo0.TabIndex = 9
        Me.lblNo0.Text = "No"
        Me.lblNo0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDate0
        '
        Me.txtDate0.BackColor = System.Drawing.Color.White
        Me.txtDate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate0.Location = New System.Drawing.Point(35, 54)
        Me.txtDate0.MaxLength = 6
        Me.txtDate0.Name = "txtDate0"
        Me.txtDate0.Size = New System.Drawing.Size(60, 22)
        Me.txtDate0.TabIndex = 4
        '
        'txtTokui0
        '
        Me.txtTokui0.BackColor = System.Drawing.Color.White
        Me.txtTokui0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui0.Location = New System.Drawing.Point(94, 54)
        Me.txtTokui0.MaxLength = 8
        Me.txtTokui0.Name = "txtTokui0"
        Me.txtTokui0.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui0.TabIndex = 5
        '
        'txtKubun0
        '
        Me.txtKubun0.BackColor = System.Drawing.Color.White
        Me.txtKubun0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun0.Location = New System.Drawing.Point(392, 54)
        Me.txtKubun0.MaxLength = 2
        Me.txtKubun0.Name = "txtKubun0"
        Me.txtKubun0.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun0.TabIndex = 6
        '
        'txtTeki0
        '
        Me.txtTeki0.BackColor = System.Drawing.Color.White
        Me.txtTeki0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki0.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki0.Location = New System.Drawing.Point(431, 54)
        Me.txtTeki0.MaxLength = 50
        Me.txtTeki0.Name = "txtTeki0"
        Me.txtTeki0.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki0.TabIndex = 7
        '
        'txtKin0
        '
        Me.txtKin0.BackColor = System.Drawing.Color.White
        Me.txtKin0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin0.Location = New System.Drawing.Point(670, 54)
        Me.txtKin0.MaxLength = 20
        Me.txtKin0.Name = "txtKin0"
        Me.txtKin0.Size = New System.Drawing.Size(100, 22)
        Me.txtKin0.TabIndex = 8
        Me.txtKin0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate1
        '
        Me.txtDate1.BackColor = System.Drawing.Color.White
        Me.txtDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate1.Location = New System.Drawing.Point(35, 79)
        Me.txtDate1.MaxLength = 6
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(60, 22)
        Me.txtDate1.TabIndex = 9
        '
        'txtTokui1
        '
        Me.txtTokui1.BackColor = System.Drawing.Color.White
        Me.txtTokui1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui1.Location = New System.Drawing.Point(94, 79)
        Me.txtTokui1.MaxLength = 8
        Me.txtTokui1.Name = "txtTokui1"
        Me.txtTokui1.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui1.TabIndex = 10
        '
        'txtKubun1
        '
        Me.txtKubun1.BackColor = System.Drawing.Color.White
        Me.txtKubun1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun1.Location = New System.Drawing.Point(392, 79)
        Me.txtKubun1.MaxLength = 2
        Me.txtKubun1.Name = "txtKubun1"
        Me.txtKubun1.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun1.TabIndex = 11
        '
        'txtTeki1
        '
        Me.txtTeki1.BackColor = System.Drawing.Color.White
        Me.txtTeki1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki1.Location = New System.Drawing.Point(431, 79)
        Me.txtTeki1.MaxLength = 50
        Me.txtTeki1.Name = "txtTeki1"
        Me.txtTeki1.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki1.TabIndex = 12
        '
        'txtKin1
        '
        Me.txtKin1.BackColor = System.Drawing.Color.White
        Me.txtKin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin1.Location = New System.Drawing.Point(670, 79)
        Me.txtKin1.MaxLength = 20
        Me.txtKin1.Name = "txtKin1"
        Me.txtKin1.Size = New System.Drawing.Size(100, 22)
        Me.txtKin1.TabIndex = 13
        Me.txtKin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate2
        '
        Me.txtDate2.BackColor = System.Drawing.Color.White
        Me.txtDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate2.Location = New System.Drawing.Point(35, 104)
        Me.txtDate2.MaxLength = 6
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(60, 22)
        Me.txtDate2.TabIndex = 14
        '
        'txtTokui2
        '
        Me.txtTokui2.BackColor = System.Drawing.Color.White
        Me.txtTokui2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui2.Location = New System.Drawing.Point(94, 104)
        Me.txtTokui2.MaxLength = 8
        Me.txtTokui2.Name = "txtTokui2"
        Me.txtTokui2.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui2.TabIndex = 15
        '
        'txtKubun2
        '
        Me.txtKubun2.BackColor = System.Drawing.Color.White
        Me.txtKubun2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun2.Location = New System.Drawing.Point(392, 104)
        Me.txtKubun2.MaxLength = 2
        Me.txtKubun2.Name = "txtKubun2"
        Me.txtKubun2.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun2.TabIndex = 16
        '
        'txtTeki2
        '
        Me.txtTeki2.BackColor = System.Drawing.Color.White
        Me.txtTeki2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki2.Location = New System.Drawing.Point(431, 104)
        Me.txtTeki2.MaxLength = 50
        Me.txtTeki2.Name = "txtTeki2"
        Me.txtTeki2.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki2.TabIndex = 17
        '
        'txtKin2
        '
        Me.txtKin2.BackColor = System.Drawing.Color.White
        Me.txtKin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin2.Location = New System.Drawing.Point(670, 104)
        Me.txtKin2.MaxLength = 20
        Me.txtKin2.Name = "txtKin2"
        Me.txtKin2.Size = New System.Drawing.Size(100, 22)
        Me.txtKin2.TabIndex = 18
        Me.txtKin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate3
        '
        Me.txtDate3.BackColor = System.Drawing.Color.White
        Me.txtDate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate3.Location = New System.Drawing.Point(35, 129)
        Me.txtDate3.MaxLength = 6
        Me.txtDate3.Name = "txtDate3"
        Me.txtDate3.Size = New System.Drawing.Size(60, 22)
        Me.txtDate3.TabIndex = 24
        '
        'txtTokui3
        '
        Me.txtTokui3.BackColor = System.Drawing.Color.White
        Me.txtTokui3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui3.Location = New System.Drawing.Point(94, 129)
        Me.txtTokui3.MaxLength = 8
        Me.txtTokui3.Name = "txtTokui3"
        Me.txtTokui3.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui3.TabIndex = 25
        '
        'txtKubun3
        '
        Me.txtKubun3.BackColor = System.Drawing.Color.White
        Me.txtKubun3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun3.Location = New System.Drawing.Point(392, 129)
        Me.txtKubun3.MaxLength = 2
        Me.txtKubun3.Name = "txtKubun3"
        Me.txtKubun3.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun3.TabIndex = 26
        '
        'txtTeki3
        '
        Me.txtTeki3.BackColor = System.Drawing.Color.White
        Me.txtTeki3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki3.Location = New System.Drawing.Point(431, 129)
        Me.txtTeki3.MaxLength = 50
        Me.txtTeki3.Name = "txtTeki3"
        Me.txtTeki3.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki3.TabIndex = 27
        '
        'txtKin3
        '
        Me.txtKin3.BackColor = System.Drawing.Color.White
        Me.txtKin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin3.Location = New System.Drawing.Point(670, 129)
        Me.txtKin3.MaxLength = 20
        Me.txtKin3.Name = "txtKin3"
        Me.txtKin3.Size = New System.Drawing.Size(100, 22)
        Me.txtKin3.TabIndex = 28
        Me.txtKin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate4
        '
        Me.txtDate4.BackColor = System.Drawing.Color.White
        Me.txtDate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate4.Location = New System.Drawing.Point(35, 154)
        Me.txtDate4.MaxLength = 6
        Me.txtDate4.Name = "txtDate4"
        Me.txtDate4.Size = New System.Drawing.Size(60, 22)
        Me.txtDate4.TabIndex = 29
        '
        'txtTokui4
        '
        Me.txtTokui4.BackColor = System.Drawing.Color.White
        Me.txtTokui4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui4.Location = New System.Drawing.Point(94, 154)
        Me.txtTokui4.MaxLength = 8
        Me.txtTokui4.Name = "txtTokui4"
        Me.txtTokui4.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui4.TabIndex = 30
        '
        'txtKubun4
        '
        Me.txtKubun4.BackColor = System.Drawing.Color.White
        Me.txtKubun4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun4.Location = New System.Drawing.Point(392, 154)
        Me.txtKubun4.MaxLength = 2
        Me.txtKubun4.Name = "txtKubun4"
        Me.txtKubun4.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun4.TabIndex = 31
        '
        'txtTeki4
        '
        Me.txtTeki4.BackColor = System.Drawing.Color.White
        Me.txtTeki4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki4.Location = New System.Drawing.Point(431, 154)
        Me.txtTeki4.MaxLength = 50
        Me.txtTeki4.Name = "txtTeki4"
        Me.txtTeki4.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki4.TabIndex = 32
        '
        'txtKin4
        '
        Me.txtKin4.BackColor = System.Drawing.Color.White
        Me.txtKin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin4.Location = New System.Drawing.Point(670, 154)
        Me.txtKin4.MaxLength = 20
        Me.txtKin4.Name = "txtKin4"
        Me.txtKin4.Size = New System.Drawing.Size(100, 22)
        Me.txtKin4.TabIndex = 33
        Me.txtKin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate5
        '
        Me.txtDate5.BackColor = System.Drawing.Color.White
        Me.txtDate5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate5.Location = New System.Drawing.Point(35, 179)
        Me.txtDate5.MaxLength = 6
        Me.txtDate5.Name = "txtDate5"
        Me.txtDate5.Size = New System.Drawing.Size(60, 22)
        Me.txtDate5.TabIndex = 34
        '
        'txtTokui5
        '
        Me.txtTokui5.BackColor = System.Drawing.Color.White
        Me.txtTokui5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui5.Location = New System.Drawing.Point(94, 179)
        Me.txtTokui5.MaxLength = 8
        Me.txtTokui5.Name = "txtTokui5"
        Me.txtTokui5.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui5.TabIndex = 35
        '
        'txtKubun5
        '
        Me.txtKubun5.BackColor = System.Drawing.Color.White
        Me.txtKubun5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun5.Location = New System.Drawing.Point(392, 179)
        Me.txtKubun5.MaxLength = 2
        Me.txtKubun5.Name = "txtKubun5"
        Me.txtKubun5.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun5.TabIndex = 36
        '
        'txtTeki5
        '
        Me.txtTeki5.BackColor = System.Drawing.Color.White
        Me.txtTeki5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki5.Location = New System.Drawing.Point(431, 179)
        Me.txtTeki5.MaxLength = 50
        Me.txtTeki5.Name = "txtTeki5"
        Me.txtTeki5.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki5.TabIndex = 37
        '
        'txtKin5
        '
        Me.txtKin5.BackColor = System.Drawing.Color.White
        Me.txtKin5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin5.Location = New System.Drawing.Point(670, 179)
        Me.txtKin5.MaxLength = 20
        Me.txtKin5.Name = "txtKin5"
        Me.txtKin5.Size = New System.Drawing.Size(100, 22)
        Me.txtKin5.TabIndex = 38
        Me.txtKin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate6
        '
        Me.txtDate6.BackColor = System.Drawing.Color.White
        Me.txtDate6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate6.Location = New System.Drawing.Point(35, 204)
        Me.txtDate6.MaxLength = 6
        Me.txtDate6.Name = "txtDate6"
        Me.txtDate6.Size = New System.Drawing.Size(60, 22)
        Me.txtDate6.TabIndex = 39
        '
        'txtTokui6
        '
        Me.txtTokui6.BackColor = System.Drawing.Color.White
        Me.txtTokui6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui6.Location = New System.Drawing.Point(94, 204)
        Me.txtTokui6.MaxLength = 8
        Me.txtTokui6.Name = "txtTokui6"
        Me.txtTokui6.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui6.TabIndex = 40
        '
        'txtKubun6
        '
        Me.txtKubun6.BackColor = System.Drawing.Color.White
        Me.txtKubun6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun6.Location = New System.Drawing.Point(392, 204)
        Me.txtKubun6.MaxLength = 2
        Me.txtKubun6.Name = "txtKubun6"
        Me.txtKubun6.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun6.TabIndex = 41
        '
        'txtTeki6
        '
        Me.txtTeki6.BackColor = System.Drawing.Color.White
        Me.txtTeki6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki6.Location = New System.Drawing.Point(431, 204)
        Me.txtTeki6.MaxLength = 50
        Me.txtTeki6.Name = "txtTeki6"
        Me.txtTeki6.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki6.TabIndex = 42
        '
        'txtKin6
        '
        Me.txtKin6.BackColor = System.Drawing.Color.White
        Me.txtKin6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin6.Location = New System.Drawing.Point(670, 204)
        Me.txtKin6.MaxLength = 20
        Me.txtKin6.Name = "txtKin6"
        Me.txtKin6.Size = New System.Drawing.Size(100, 22)
        Me.txtKin6.TabIndex = 43
        Me.txtKin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate7
        '
        Me.txtDate7.BackColor = System.Drawing.Color.White
        Me.txtDate7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate7.Location = New System.Drawing.Point(35, 229)
        Me.txtDate7.MaxLength = 6
        Me.txtDate7.Name = "txtDate7"
        Me.txtDate7.Size = New System.Drawing.Size(60, 22)
        Me.txtDate7.TabIndex = 44
        '
        'txtTokui7
        '
        Me.txtTokui7.BackColor = System.Drawing.Color.White
        Me.txtTokui7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui7.Location = New System.Drawing.Point(94, 229)
        Me.txtTokui7.MaxLength = 8
        Me.txtTokui7.Name = "txtTokui7"
        Me.txtTokui7.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui7.TabIndex = 45
        '
        'txtKubun7
        '
        Me.txtKubun7.BackColor = System.Drawing.Color.White
        Me.txtKubun7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun7.Location = New System.Drawing.Point(392, 229)
        Me.txtKubun7.MaxLength = 2
        Me.txtKubun7.Name = "txtKubun7"
        Me.txtKubun7.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun7.TabIndex = 46
        '
        'txtTeki7
        '
        Me.txtTeki7.BackColor = System.Drawing.Color.White
        Me.txtTeki7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki7.Location = New System.Drawing.Point(431, 229)
        Me.txtTeki7.MaxLength = 50
        Me.txtTeki7.Name = "txtTeki7"
        Me.txtTeki7.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki7.TabIndex = 47
        '
        'txtKin7
        '
        Me.txtKin7.BackColor = System.Drawing.Color.White
        Me.txtKin7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin7.Location = New System.Drawing.Point(670, 229)
        Me.txtKin7.MaxLength = 20
        Me.txtKin7.Name = "txtKin7"
        Me.txtKin7.Size = New System.Drawing.Size(100, 22)
        Me.txtKin7.TabIndex = 48
        Me.txtKin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate8
        '
        Me.txtDate8.BackColor = System.Drawing.Color.White
        Me.txtDate8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate8.Location = New System.Drawing.Point(35, 254)
        Me.txtDate8.MaxLength = 6
        Me.txtDate8.Name = "txtDate8"
        Me.txtDate8.Size = New System.Drawing.Size(60, 22)
        Me.txtDate8.TabIndex = 49
        '
        'txtTokui8
        '
        Me.txtTokui8.BackColor = System.Drawing.Color.White
        Me.txtTokui8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui8.Location = New System.Drawing.Point(94, 254)
        Me.txtTokui8.MaxLength = 8
        Me.txtTokui8.Name = "txtTokui8"
        Me.txtTokui8.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui8.TabIndex = 50
        '
        'txtKubun8
        '
        Me.txtKubun8.BackColor = System.Drawing.Color.White
        Me.txtKubun8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun8.Location = New System.Drawing.Point(392, 254)
        Me.txtKubun8.MaxLength = 2
        Me.txtKubun8.Name = "txtKubun8"
        Me.txtKubun8.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun8.TabIndex = 51
        '
        'txtTeki8
        '
        Me.txtTeki8.BackColor = System.Drawing.Color.White
        Me.txtTeki8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki8.Location = New System.Drawing.Point(431, 254)
        Me.txtTeki8.MaxLength = 50
        Me.txtTeki8.Name = "txtTeki8"
        Me.txtTeki8.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki8.TabIndex = 52
        '
        'txtKin8
        '
        Me.txtKin8.BackColor = System.Drawing.Color.White
        Me.txtKin8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin8.Location = New System.Drawing.Point(670, 254)
        Me.txtKin8.MaxLength = 20
        Me.txtKin8.Name = "txtKin8"
        Me.txtKin8.Size = New System.Drawing.Size(100, 22)
        Me.txtKin8.TabIndex = 53
        Me.txtKin8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 364)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(117, 15)
        Me.lblHelpMsg.TabIndex = 61
        Me.lblHelpMsg.Text = "入力して下さい｡"
        '
        'lblNo1
        '
        Me.lblNo1.Location = New System.Drawing.Point(2, 79)
        Me.lblNo1.Name = "lblNo1"
        Me.lblNo1.Size = New System.Drawing.Size(30, 22)
        Me.lblNo1.TabIndex = 62
        Me.lblNo1.Text = "No"
        Me.lblNo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo3
        '
        Me.lblNo3.Location = New System.Drawing.Point(2, 129)
        Me.lblNo3.Name = "lblNo3"
        Me.lblNo3.Size = New System.Drawing.Size(30, 22)
        Me.lblNo3.TabIndex = 63
        Me.lblNo3.Text = "No"
        Me.lblNo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo4
        '
        Me.lblNo4.Location = New System.Drawing.Point(2, 154)
        Me.lblNo4.Name = "lblNo4"
        Me.lblNo4.Size = New System.Drawing.Size(30, 22)
        Me.lblNo4.TabIndex = 64
        Me.lblNo4.Text = "No"
        Me.lblNo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo5
        '
        Me.lblNo5.Location = New System.Drawing.Point(2, 179)
        Me.lblNo5.Name = "lblNo5"
        Me.lblNo5.Size = New System.Drawing.Size(30, 22)
        Me.lblNo5.TabIndex = 65
        Me.lblNo5.Text = "No"
        Me.lblNo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo6
        '
        Me.lblNo6.Location = New System.Drawing.Point(2, 204)
        Me.lblNo6.Name = "lblNo6"
        Me.lblNo6.Size = New System.Drawing.Size(30, 22)
        Me.lblNo6.TabIndex = 66
        Me.lblNo6.Text = "No"
        Me.lblNo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo7
        '
        Me.lblNo7.Location = New System.Drawing.Point(2, 229)
        Me.lblNo7.Name = "lblNo7"
        Me.lblNo7.Size = New System.Drawing.Size(30, 22)
        Me.lblNo7.TabIndex = 67
        Me.lblNo7.Text = "No"
        Me.lblNo7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo8
        '
        Me.lblNo8.Location = New System.Drawing.Point(2, 254)
        Me.lblNo8.Name = "lblNo8"
        Me.lblNo8.Size = New System.Drawing.Size(30, 22)
        Me.lblNo8.TabIndex = 68
        Me.lblNo8.Text = "No"
        Me.lblNo8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo9
        '
        Me.lblNo9.Location = New System.Drawing.Point(2, 279)
        Me.lblNo9.Name = "lblNo9"
        Me.lblNo9.Size = New System.Drawing.Size(30, 22)
        Me.lblNo9.TabIndex = 69
        Me.lblNo9.Text = "No"
        Me.lblNo9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNo2
        '
        Me.lblNo2.Location = New System.Drawing.Point(2, 104)
        Me.lblNo2.Name = "lblNo2"
        Me.lblNo2.Size = New System.Drawing.Size(30, 22)
        Me.lblNo2.TabIndex = 72
        Me.lblNo2.Text = "No"
        Me.lblNo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDate9
        '
        Me.txtDate9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate9.Location = New System.Drawing.Point(35, 279)
        Me.txtDate9.MaxLength = 6
        Me.txtDate9.Name = "txtDate9"
        Me.txtDate9.Size = New System.Drawing.Size(60, 22)
        Me.txtDate9.TabIndex = 54
        '
        'txtTokui9
        '
        Me.txtTokui9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokui9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTokui9.Location = New System.Drawing.Point(94, 279)
        Me.txtTokui9.MaxLength = 8
        Me.txtTokui9.Name = "txtTokui9"
        Me.txtTokui9.Size = New System.Drawing.Size(80, 22)
        Me.txtTokui9.TabIndex = 55
        '
        'txtKubun9
        '
        Me.txtKubun9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKubun9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun9.Location = New System.Drawing.Point(392, 279)
        Me.txtKubun9.MaxLength = 2
        Me.txtKubun9.Name = "txtKubun9"
        Me.txtKubun9.Size = New System.Drawing.Size(40, 22)
        Me.txtKubun9.TabIndex = 56
        '
        'txtTeki9
        '
        Me.txtTeki9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeki9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTeki9.Location = New System.Drawing.Point(431, 279)
        Me.txtTeki9.MaxLength = 50
        Me.txtTeki9.Name = "txtTeki9"
        Me.txtTeki9.Size = New System.Drawing.Size(240, 22)
        Me.txtTeki9.TabIndex = 57
        '
        'txtKin9
        '
        Me.txtKin9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKin9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKin9.Location = New System.Drawing.Point(670, 279)
        Me.txtKin9.MaxLength = 20
        Me.txtKin9.Name = "txtKin9"
        Me.txtKin9.Size = New System.Drawing.Size(100, 22)
        Me.txtKin9.TabIndex = 58
        Me.txtKin9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnF1
        '
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 335)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(119, 25)
        Me.btnF1.TabIndex = 73
        Me.btnF1.TabStop = False
        Me.btnF1.Text = "終了(F1)"
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF2.Location = New System.Drawing.Point(131, 335)
        Me.btnF2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(119, 25)
        Me.btnF2.TabIndex = 74
        Me.btnF2.TabStop = False
        Me.btnF2.Text = "行挿入(F2)"
        Me.btnF2.UseVisualStyleBackColor = True
        Me.btnF2.Visible = False
        '
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(251, 335)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(119, 25)
        Me.btnF3.TabIndex = 75
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "伝票削除(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        Me.btnF3.Visible = False
        '
        'btnF4
        '
        Me.btnF4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF4.Location = New System.Drawing.Point(371, 335)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(119, 25)
        Me.btnF4.TabIndex = 76
        Me.btnF4.TabStop = False
        Me.btnF4.Text = "行削除(F4)"
        Me.btnF4.UseVisualStyleBackColor = True
        Me.btnF4.Visible = False
        '
        'btnF5
        '
        Me.btnF5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF5.Location = New System.Drawing.Point(491, 335)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(119, 25)
        Me.btnF5.TabIndex = 77
        Me.btnF5.TabStop = False
        Me.btnF5.Text = "参照(F5)"
        Me.btnF5.UseVisualStyleBackColor = True
        Me.btnF5.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(670, 304)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(99, 22)
        Me.lblTotal.TabIndex = 78
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(570, 304)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 22)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "合計金額"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(670, 7)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(100, 22)
        Me.lblPage.TabIndex = 85
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokui0
        '
        Me.lblTokui0.BackColor = System.Drawing.Color.White
        Me.lblTokui0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui0.Enabled = False
        Me.lblTokui0.Location = New System.Drawing.Point(173, 54)
        Me.lblTokui0.Name = "lblTokui0"
        Me.lblTokui0.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui0.TabIndex = 86
        Me.lblTokui0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui1
        '
        Me.lblTokui1.BackColor = System.Drawing.Color.White
        Me.lblTokui1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui1.Location = New System.Drawing.Point(173, 79)
        Me.lblTokui1.Name = "lblTokui1"
        Me.lblTokui1.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui1.TabIndex = 87
        Me.lblTokui1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui2
        '
        Me.lblTokui2.BackColor = System.Drawing.Color.White
        Me.lblTokui2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui2.Location = New System.Drawing.Point(173, 104)
        Me.lblTokui2.Name = "lblTokui2"
        Me.lblTokui2.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui2.TabIndex = 88
        Me.lblTokui2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui3
        '
        Me.lblTokui3.BackColor = System.Drawing.Color.White
        Me.lblTokui3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui3.Location = New System.Drawing.Point(173, 129)
        Me.lblTokui3.Name = "lblTokui3"
        Me.lblTokui3.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui3.TabIndex = 89
        Me.lblTokui3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui4
        '
        Me.lblTokui4.BackColor = System.Drawing.Color.White
        Me.lblTokui4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui4.Location = New System.Drawing.Point(173, 154)
        Me.lblTokui4.Name = "lblTokui4"
        Me.lblTokui4.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui4.TabIndex = 90
        Me.lblTokui4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui5
        '
        Me.lblTokui5.BackColor = System.Drawing.Color.White
        Me.lblTokui5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui5.Location = New System.Drawing.Point(173, 179)
        Me.lblTokui5.Name = "lblTokui5"
        Me.lblTokui5.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui5.TabIndex = 91
        Me.lblTokui5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui6
        '
        Me.lblTokui6.BackColor = System.Drawing.Color.White
        Me.lblTokui6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui6.Location = New System.Drawing.Point(173, 204)
        Me.lblTokui6.Name = "lblTokui6"
        Me.lblTokui6.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui6.TabIndex = 92
        Me.lblTokui6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui7
        '
        Me.lblTokui7.BackColor = System.Drawing.Color.White
        Me.lblTokui7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui7.Location = New System.Drawing.Point(173, 229)
        Me.lblTokui7.Name = "lblTokui7"
        Me.lblTokui7.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui7.TabIndex = 93
        Me.lblTokui7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui8
        '
        Me.lblTokui8.BackColor = System.Drawing.Color.White
        Me.lblTokui8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui8.Location = New System.Drawing.Point(173, 254)
        Me.lblTokui8.Name = "lblTokui8"
        Me.lblTokui8.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui8.TabIndex = 94
        Me.lblTokui8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTokui9
        '
        Me.lblTokui9.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokui9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokui9.Location = New System.Drawing.Point(173, 279)
        Me.lblTokui9.Name = "lblTokui9"
        Me.lblTokui9.Size = New System.Drawing.Size(220, 22)
        Me.lblTokui9.TabIndex = 95
        Me.lblTokui9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnF8
        '
        Me.btnF8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF8.Location = New System.Drawing.Point(649, 335)
        Me.btnF8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(119, 25)
        Me.btnF8.TabIndex = 96
        Me.btnF8.TabStop = False
        Me.btnF8.Text = "入金修正(F8)"
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'frmDenp02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 393)
        Me.Controls.Add(Me.btnF8)
        Me.Controls.Add(Me.lblTokui9)
        Me.Controls.Add(Me.lblTokui8)
        Me.Controls.Add(Me.lblTokui7)
        Me.Controls.Add(Me.lblTokui6)
        Me.Controls.Add(Me.lblTokui5)
        Me.Controls.Add(Me.lblTokui4)
        Me.Controls.Add(Me.lblTokui3)
        Me.Controls.Add(Me.lblTokui2)
        Me.Controls.Add(Me.lblTokui1)
        Me.Controls.Add(Me.lblTokui0)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnF5)
        Me.Controls.Add(Me.btnF4)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.btnF2)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.txtKin9)
        Me.Controls.Add(Me.txtTeki9)
        Me.Controls.Add(Me.txtKubun9)
        Me.Controls.Add(Me.txtTokui9)
        Me.Controls.Add(Me.txtDate9)
        Me.Controls.Add(Me.lblNo2)
        Me.Controls.Add(Me.lblNo9)
        Me.Controls.Add(Me.lblNo8)
        Me.Controls.Add(Me.lblNo7)
        Me.Controls.Add(Me.lblNo6)
        Me.Controls.Add(Me.lblNo5)
        Me.Controls.Add(Me.lblNo4)
        Me.Controls.Add(Me.lblNo3)
        Me.Controls.Add(Me.lblNo1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.txtKin8)
        Me.Controls.Add(Me.txtTeki8)
        Me.Controls.Add(Me.txtKubun8)
        Me.Controls.Add(Me.txtTokui8)
        Me.Controls.Add(Me.txtDate8)
        Me.Controls.Add(Me.txtKin7)
        Me.Controls.Add(Me.txtTeki7)
        Me.Controls.Add(Me.txtKubun7)
        Me.Controls.Add(Me.txtTokui7)
        Me.Controls.Add(Me.txtDate7)
        Me.Controls.Add(Me.txtKin6)
        Me.Controls.Add(Me.txtTeki6)
        Me.Controls.Add(Me.txtKubun6)
        Me.Controls.Add(Me.txtTokui6)
        Me.Controls.Add(Me.txtDate6)
        Me.Controls.Add(Me.txtKin5)
        Me.Controls.Add(Me.txtTeki5)
        Me.Controls.Add(Me.txtKubun5)
        Me.Controls.Add(Me.txtTokui5)
        Me.Controls.Add(Me.txtDate5)
        Me.Controls.Add(Me.txtKin4)
        Me.Controls.Add(Me.txtTeki4)
        Me.Controls.Add(Me.txtKubun4)
        Me.Controls.Add(Me.txtTokui4)
        Me.Controls.Add(Me.txtDate4)
        Me.Controls.Add(Me.txtKin3)
        Me.Controls.Add(Me.txtTeki3)
        Me.Controls.Add(Me.txtKubun3)
        Me.Controls.Add(Me.txtTokui3)
        Me.Controls.Add(Me.txtDate3)
        Me.Controls.Add(Me.txtKin2)
        Me.Controls.Add(Me.txtTeki2)
        Me.Controls.Add(Me.txtKubun2)
        Me.Controls.Add(Me.txtTokui2)
        Me.Controls.Add(Me.txtDate2)
        Me.Controls.Add(Me.txtKin1)
        Me.Controls.Add(Me.txtTeki1)
        Me.Controls.Add(Me.txtKubun1)
        Me.Controls.Add(Me.txtTokui1)
        Me.Controls.Add(Me.txtDate1)
        Me.Controls.Add(Me.txtKin0)
        Me.Controls.Add(Me.txtTeki0)
        Me.Controls.Add(Me.txtKubun0)
        Me.Controls.Add(Me.txtTokui0)
        Me.Controls.Add(Me.txtDate0)
        Me.Controls.Add(Me.lblNo0)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDenp02"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入金入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblNo0 As System.Windows.Forms.Label
    Friend WithEvents txtDate0 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui0 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun0 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki0 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate5 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui5 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun5 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki5 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate6 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui6 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun6 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki6 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate7 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui7 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun7 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki7 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate8 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui8 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun8 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki8 As System.Windows.Forms.TextBox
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
    Friend WithEvents lblNo2 As System.Windows.Forms.Label
    Friend WithEvents txtDate9 As System.Windows.Forms.TextBox
    Friend WithEvents txtTokui9 As System.Windows.Forms.TextBox
    Friend WithEvents txtKubun9 As System.Windows.Forms.TextBox
    Friend WithEvents txtTeki9 As System.Windows.Forms.TextBox
    Friend WithEvents txtKin9 As System.Windows.Forms.TextBox
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents btnF2 As System.Windows.Forms.Button
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents btnF4 As System.Windows.Forms.Button
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents lblTokui0 As System.Windows.Forms.Label
    Friend WithEvents lblTokui1 As System.Windows.Forms.Label
    Friend WithEvents lblTokui2 As System.Windows.Forms.Label
    Friend WithEvents lblTokui3 As System.Windows.Forms.Label
    Friend WithEvents lblTokui4 As System.Windows.Forms.Label
    Friend WithEvents lblTokui5 As System.Windows.Forms.Label
    Friend WithEvents lblTokui6 As System.Windows.Forms.Label
    Friend WithEvents lblTokui7 As System.Windows.Forms.Label
    Friend WithEvents lblTokui8 As System.Windows.Forms.Label
    Friend WithEvents lblTokui9 As System.Windows.Forms.Label
    Friend WithEvents btnF8 As System.Windows.Forms.Button

End Class
