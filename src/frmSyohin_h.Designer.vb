<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSyohin_h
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
        Me.grdGrid = New System.Windows.Forms.DataGridView
        Me.コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.レコード番号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnF1 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.lblLabel = New System.Windows.Forms.Label
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.pbrProg1 = New System.Windows.Forms.ProgressBar
        Me.btnF3 = New System.Windows.Forms.Button
        Me.chkDel = New System.Windows.Forms.CheckBox
        Me.pbrProg2 = New System.Windows.Forms.ProgressBar
        Me.btnF9 = New System.Windows.Forms.Button
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdGrid
        '
        Me.grdGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.コード, Me.名称, Me.レコード番号})
        Me.grdGrid.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.grdGrid.Location = New System.Drawing.Point(11, 15)
        Me.grdGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RowHeadersWidth = 4
        Me.grdGrid.RowTemplate.Height = 21
        Me.grdGrid.Size = New System.Drawing.Size(437, 328)
        Me.grdGrid.TabIndex = 0
        '
        'コード
        '
        Me.コード.HeaderText = "コード"
        Me.コード.Name = "コード"
        '
        '名称
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.名称.DefaultCellStyle = DataGridViewCellStyle1
        Me.名称.HeaderText = "名称"
        Me.名称.Name = "名称"
        Me.名称.Width = 320
        '
        'レコード番号
        '
        Me.レコード番号.HeaderText = "レコード番号"
        Me.レコード番号.Name = "レコード番号"
        Me.レコード番号.Visible = False
        Me.レコード番号.Width = 5
        '
        'btnF1
        '
        Me.btnF1.AutoSize = True
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 381)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(120, 25)
        Me.btnF1.TabIndex = 1
        Me.btnF1.Text = "中止(F1)"
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 410)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(228, 15)
        Me.lblHelpMsg.TabIndex = 2
        Me.lblHelpMsg.Text = "検索ボタン押下で検索できます。"
        '
        'lblLabel
        '
        Me.lblLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel.Location = New System.Drawing.Point(11, 351)
        Me.lblLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(100, 22)
        Me.lblLabel.TabIndex = 3
        Me.lblLabel.Text = "名称検索"
        Me.lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput
        '
        Me.txtInput.BackColor = System.Drawing.Color.White
        Me.txtInput.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput.Location = New System.Drawing.Point(111, 351)
        Me.txtInput.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(200, 22)
        Me.txtInput.TabIndex = 4
        '
        'pbrProg1
        '
        Me.pbrProg1.Location = New System.Drawing.Point(1, 429)
        Me.pbrProg1.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrProg1.Name = "pbrProg1"
        Me.pbrProg1.Size = New System.Drawing.Size(230, 10)
        Me.pbrProg1.TabIndex = 5
        Me.pbrProg1.Visible = False
        '
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(141, 381)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(120, 25)
        Me.btnF3.TabIndex = 6
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "検索(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'chkDel
        '
        Me.chkDel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDel.Location = New System.Drawing.Point(326, 351)
        Me.chkDel.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDel.Name = "chkDel"
        Me.chkDel.Size = New System.Drawing.Size(122, 26)
        Me.chkDel.TabIndex = 7
        Me.chkDel.Text = "削除表示"
        Me.chkDel.UseVisualStyleBackColor = True
        '
        'pbrProg2
        '
        Me.pbrProg2.Location = New System.Drawing.Point(231, 429)
        Me.pbrProg2.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrProg2.Name = "pbrProg2"
        Me.pbrProg2.Size = New System.Drawing.Size(230, 10)
        Me.pbrProg2.TabIndex = 8
        Me.pbrProg2.Visible = False
        '
        'btnF9
        '
        Me.btnF9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF9.Location = New System.Drawing.Point(318, 381)
        Me.btnF9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(130, 25)
        Me.btnF9.TabIndex = 9
        Me.btnF9.TabStop = False
        Me.btnF9.Text = "EXCEL出力(F9)"
        Me.btnF9.UseVisualStyleBackColor = True
        Me.btnF9.Visible = False
        '
        'frmSyohin_h
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 440)
        Me.Controls.Add(Me.btnF9)
        Me.Controls.Add(Me.pbrProg2)
        Me.Controls.Add(Me.chkDel)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.pbrProg1)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.grdGrid)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSyohin_h"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品一覧"
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdGrid As System.Windows.Forms.DataGridView
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents pbrProg1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents chkDel As System.Windows.Forms.CheckBox
    Friend WithEvents pbrProg2 As System.Windows.Forms.ProgressBar
    Friend WithEvents コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents レコード番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnF9 As System.Windows.Forms.Button
End Class
