<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDenp02b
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

    ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' Windows フォーム デザイナーを使用して変更できます。  
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLabel0 = New System.Windows.Forms.Label
        Me.txtInput0 = New System.Windows.Forms.TextBox
        Me.lblLabel1 = New System.Windows.Forms.Label
        Me.txtInput1 = New System.Windows.Forms.TextBox
        Me.btnF1 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.btnF5 = New System.Windows.Forms.Button
        Me.lblCunt = New System.Windows.Forms.Label
        Me.btnF3 = New System.Windows.Forms.Button
        Me.lblLabel2 = New System.Windows.Forms.Label
        Me.lblLabel3 = New System.Windows.Forms.Label
        Me.lblLabel4 = New System.Windows.Forms.Label
        Me.txtInput2 = New System.Windows.Forms.TextBox
        Me.txtInput3 = New System.Windows.Forms.TextBox
        Me.txtInput4 = New System.Windows.Forms.TextBox
        Me.lblTokui = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblLabel0
        '
        Me.lblLabel0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel0.Location = New System.Drawing.Point(11, 15)
        Me.lblLabel0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel0.Name = "lblLabel0"
        Me.lblLabel0.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel0.TabIndex = 0
        Me.lblLabel0.Text = "入金日付"
        Me.lblLabel0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput0
        '
        Me.txtInput0.BackColor = System.Drawing.Color.White
        Me.txtInput0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput0.Location = New System.Drawing.Point(111, 15)
        Me.txtInput0.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput0.MaxLength = 6
        Me.txtInput0.Name = "txtInput0"
        Me.txtInput0.Size = New System.Drawing.Size(60, 22)
        Me.txtInput0.TabIndex = 0
        Me.txtInput0.Tag = ""
        '
        'lblLabel1
        '
        Me.lblLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(11, 37)
        Me.lblLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel1.TabIndex = 2
        Me.lblLabel1.Text = "入金先"
        Me.lblLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput1
        '
        Me.txtInput1.BackColor = System.Drawing.Color.White
        Me.txtInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput1.Location = New System.Drawing.Point(111, 37)
        Me.txtInput1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput1.MaxLength = 8
        Me.txtInput1.Name = "txtInput1"
        Me.txtInput1.Size = New System.Drawing.Size(80, 22)
        Me.txtInput1.TabIndex = 1
        Me.txtInput1.Tag = ""
        '
        'btnF1
        '
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 152)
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
        Me.lblHelpMsg.Location = New System.Drawing.Point(7, 181)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(107, 15)
        Me.lblHelpMsg.TabIndex = 5
        Me.lblHelpMsg.Text = "メッセージ表示"
        '
        'btnF5
        '
        Me.btnF5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF5.Location = New System.Drawing.Point(270, 152)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(120, 25)
        Me.btnF5.TabIndex = 6
        Me.btnF5.TabStop = False
        Me.btnF5.Text = "参照(F5)"
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'lblCunt
        '
        Me.lblCunt.AutoSize = True
        Me.lblCunt.Location = New System.Drawing.Point(342, 321)
        Me.lblCunt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCunt.Name = "lblCunt"
        Me.lblCunt.Size = New System.Drawing.Size(0, 15)
        Me.lblCunt.TabIndex = 9
        '
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(141, 152)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(120, 25)
        Me.btnF3.TabIndex = 10
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "削除(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'lblLabel2
        '
        Me.lblLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(11, 59)
        Me.lblLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel2.TabIndex = 13
        Me.lblLabel2.Text = "入金区分"
        Me.lblLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel3
        '
        Me.lblLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel3.Location = New System.Drawing.Point(11, 81)
        Me.lblLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel3.TabIndex = 14
        Me.lblLabel3.Text = "摘要"
        Me.lblLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabel4
        '
        Me.lblLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(11, 103)
        Me.lblLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel4.TabIndex = 19
        Me.lblLabel4.Text = "入金金額"
        Me.lblLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput2
        '
        Me.txtInput2.BackColor = System.Drawing.Color.White
        Me.txtInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput2.Location = New System.Drawing.Point(111, 59)
        Me.txtInput2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput2.MaxLength = 2
        Me.txtInput2.Name = "txtInput2"
        Me.txtInput2.Size = New System.Drawing.Size(40, 22)
        Me.txtInput2.TabIndex = 2
        '
        'txtInput3
        '
        Me.txtInput3.BackColor = System.Drawing.Color.White
        Me.txtInput3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput3.Location = New System.Drawing.Point(111, 81)
        Me.txtInput3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput3.MaxLength = 50
        Me.txtInput3.Name = "txtInput3"
        Me.txtInput3.Size = New System.Drawing.Size(279, 22)
        Me.txtInput3.TabIndex = 3
        '
        'txtInput4
        '
        Me.txtInput4.BackColor = System.Drawing.Color.White
        Me.txtInput4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput4.Location = New System.Drawing.Point(111, 103)
        Me.txtInput4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput4.MaxLength = 15
        Me.txtInput4.Name = "txtInput4"
        Me.txtInput4.Size = New System.Drawing.Size(103, 22)
        Me.txtInput4.TabIndex = 4
        Me.txtInput4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTokui
        '
        Me.lblTokui.BackColor = System.Drawing.Color.White
        Me.lblTokui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTokui.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokui.Location = New System.Drawing.Point(190, 37)
        Me.lblTokui.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTokui.Name = "lblTokui"
        Me.lblTokui.Size = New System.Drawing.Size(200, 22)
        Me.lblTokui.TabIndex = 20
        Me.lblTokui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDenp02b
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 203)
        Me.Controls.Add(Me.lblTokui)
        Me.Controls.Add(Me.txtInput4)
        Me.Controls.Add(Me.txtInput3)
        Me.Controls.Add(Me.txtInput2)
        Me.Controls.Add(Me.lblLabel4)
        Me.Controls.Add(Me.lblLabel3)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.lblCunt)
        Me.Controls.Add(Me.btnF5)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.txtInput1)
        Me.Controls.Add(Me.lblLabel1)
        Me.Controls.Add(Me.txtInput0)
        Me.Controls.Add(Me.lblLabel0)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDenp02b"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入金明細修正"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLabel0 As System.Windows.Forms.Label
    Friend WithEvents txtInput0 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents txtInput1 As System.Windows.Forms.TextBox
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents lblCunt As System.Windows.Forms.Label
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents lblLabel2 As System.Windows.Forms.Label
    Friend WithEvents lblLabel3 As System.Windows.Forms.Label
    Friend WithEvents lblLabel4 As System.Windows.Forms.Label
    Friend WithEvents txtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput3 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput4 As System.Windows.Forms.TextBox
    Friend WithEvents lblTokui As System.Windows.Forms.Label
End Class
