<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster02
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
        Me.txtInput02 = New System.Windows.Forms.TextBox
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
        Me.lblLabel1.Text = "商品名"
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
        Me.btnF1.Location = New System.Drawing.Point(11, 141)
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
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 170)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(107, 15)
        Me.lblHelpMsg.TabIndex = 5
        Me.lblHelpMsg.Text = "メッセージ表示"
        '
        'btnF5
        '
        Me.btnF5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF5.Location = New System.Drawing.Point(270, 141)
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
        Me.lblMsg.Size = New System.Drawing.Size(184, 15)
        Me.lblMsg.TabIndex = 7
        Me.lblMsg.Text = "商品情報を設定して下さい。"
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
        Me.btnF3.Location = New System.Drawing.Point(140, 141)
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
        Me.lblLabel2.TabIndex = 19
        Me.lblLabel2.Text = "売上単価"
        Me.lblLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput02
        '
        Me.txtInput02.BackColor = System.Drawing.Color.White
        Me.txtInput02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput02.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput02.Location = New System.Drawing.Point(111, 85)
        Me.txtInput02.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput02.MaxLength = 20
        Me.txtInput02.Name = "txtInput02"
        Me.txtInput02.Size = New System.Drawing.Size(103, 22)
        Me.txtInput02.TabIndex = 2
        Me.txtInput02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmMaster02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 191)
        Me.Controls.Add(Me.txtInput02)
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
        Me.Name = "frmMaster02"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品設定"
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
    Friend WithEvents txtInput02 As System.Windows.Forms.TextBox
End Class
