<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonita01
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdGrid = New System.Windows.Forms.DataGridView
        Me.日付 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.品名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.数量 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.単価 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.金額 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.差引金額 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.伝票番号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.売上先 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnF1 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.lblLabel = New System.Windows.Forms.Label
        Me.txtInput0 = New System.Windows.Forms.TextBox
        Me.pbrProg0 = New System.Windows.Forms.ProgressBar
        Me.btnF3 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtInput1 = New System.Windows.Forms.TextBox
        Me.lblTokui = New System.Windows.Forms.Label
        Me.btnF5 = New System.Windows.Forms.Button
        Me.pbrProg1 = New System.Windows.Forms.ProgressBar
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdGrid
        '
        Me.grdGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.日付, Me.品名, Me.数量, Me.単価, Me.金額, Me.差引金額, Me.伝票番号, Me.売上先})
        Me.grdGrid.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.grdGrid.Location = New System.Drawing.Point(11, 55)
        Me.grdGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RowHeadersWidth = 4
        Me.grdGrid.RowTemplate.Height = 21
        Me.grdGrid.Size = New System.Drawing.Size(970, 561)
        Me.grdGrid.TabIndex = 0
        Me.grdGrid.TabStop = False
        '
        '日付
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.日付.DefaultCellStyle = DataGridViewCellStyle1
        Me.日付.HeaderText = "日付"
        Me.日付.Name = "日付"
        Me.日付.Width = 80
        '
        '品名
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.品名.DefaultCellStyle = DataGridViewCellStyle2
        Me.品名.HeaderText = "品名"
        Me.品名.Name = "品名"
        Me.品名.Width = 250
        '
        '数量
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.数量.DefaultCellStyle = DataGridViewCellStyle3
        Me.数量.HeaderText = "数量"
        Me.数量.Name = "数量"
        '
        '単価
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.単価.DefaultCellStyle = DataGridViewCellStyle4
        Me.単価.HeaderText = "単価"
        Me.単価.Name = "単価"
        '
        '金額
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.金額.DefaultCellStyle = DataGridViewCellStyle5
        Me.金額.HeaderText = "金額"
        Me.金額.Name = "金額"
        '
        '差引金額
        '
        Me.差引金額.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.差引金額.DefaultCellStyle = DataGridViewCellStyle6
        Me.差引金額.HeaderText = "差引金額"
        Me.差引金額.Name = "差引金額"
        '
        '伝票番号
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.伝票番号.DefaultCellStyle = DataGridViewCellStyle7
        Me.伝票番号.HeaderText = "伝票番号"
        Me.伝票番号.Name = "伝票番号"
        '
        '売上先
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.売上先.DefaultCellStyle = DataGridViewCellStyle8
        Me.売上先.HeaderText = "売上先"
        Me.売上先.Name = "売上先"
        Me.売上先.Width = 200
        '
        'btnF1
        '
        Me.btnF1.AutoSize = True
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 624)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(120, 25)
        Me.btnF1.TabIndex = 1
        Me.btnF1.TabStop = False
        Me.btnF1.Text = "中止(F1)"
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 653)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(175, 15)
        Me.lblHelpMsg.TabIndex = 2
        Me.lblHelpMsg.Text = "データを選択して下さい。"
        '
        'lblLabel
        '
        Me.lblLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel.Location = New System.Drawing.Point(11, 4)
        Me.lblLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(282, 22)
        Me.lblLabel.TabIndex = 3
        Me.lblLabel.Text = "請求先"
        Me.lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtInput0
        '
        Me.txtInput0.BackColor = System.Drawing.Color.White
        Me.txtInput0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput0.Location = New System.Drawing.Point(11, 26)
        Me.txtInput0.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput0.Name = "txtInput0"
        Me.txtInput0.Size = New System.Drawing.Size(81, 22)
        Me.txtInput0.TabIndex = 0
        '
        'pbrProg0
        '
        Me.pbrProg0.Location = New System.Drawing.Point(1, 672)
        Me.pbrProg0.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrProg0.Name = "pbrProg0"
        Me.pbrProg0.Size = New System.Drawing.Size(490, 10)
        Me.pbrProg0.TabIndex = 5
        Me.pbrProg0.Visible = False
        '
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(141, 624)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(120, 25)
        Me.btnF3.TabIndex = 6
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "検索(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        Me.btnF3.Visible = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "日付"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtInput1
        '
        Me.txtInput1.BackColor = System.Drawing.Color.White
        Me.txtInput1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput1.Location = New System.Drawing.Point(293, 26)
        Me.txtInput1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput1.MaxLength = 6
        Me.txtInput1.Name = "txtInput1"
        Me.txtInput1.Size = New System.Drawing.Size(80, 22)
        Me.txtInput1.TabIndex = 1
        '
        'lblTokui
        '
        Me.lblTokui.BackColor = System.Drawing.Color.White
        Me.lblTokui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTokui.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokui.Location = New System.Drawing.Point(92, 26)
        Me.lblTokui.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTokui.Name = "lblTokui"
        Me.lblTokui.Size = New System.Drawing.Size(202, 21)
        Me.lblTokui.TabIndex = 13
        Me.lblTokui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnF5
        '
        Me.btnF5.AutoSize = True
        Me.btnF5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF5.Location = New System.Drawing.Point(271, 624)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(120, 25)
        Me.btnF5.TabIndex = 14
        Me.btnF5.TabStop = False
        Me.btnF5.Text = "参照(F5)"
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'pbrProg1
        '
        Me.pbrProg1.Location = New System.Drawing.Point(491, 672)
        Me.pbrProg1.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrProg1.Name = "pbrProg1"
        Me.pbrProg1.Size = New System.Drawing.Size(500, 10)
        Me.pbrProg1.TabIndex = 15
        Me.pbrProg1.Visible = False
        '
        'frmMonita01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 683)
        Me.Controls.Add(Me.pbrProg1)
        Me.Controls.Add(Me.btnF5)
        Me.Controls.Add(Me.txtInput1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.pbrProg0)
        Me.Controls.Add(Me.txtInput0)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.lblTokui)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonita01"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求書モニタ"
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdGrid As System.Windows.Forms.DataGridView
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtInput0 As System.Windows.Forms.TextBox
    Friend WithEvents pbrProg0 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtInput1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTokui As System.Windows.Forms.Label
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents pbrProg1 As System.Windows.Forms.ProgressBar
    Friend WithEvents 日付 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 品名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 数量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 単価 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 差引金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 伝票番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 売上先 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
