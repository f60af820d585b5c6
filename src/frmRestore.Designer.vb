<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestore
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
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblLabel0 = New System.Windows.Forms.Label
        Me.txtInput0 = New System.Windows.Forms.TextBox
        Me.btnF1 = New System.Windows.Forms.Button
        Me.btnF3 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblMsg.Location = New System.Drawing.Point(1, 1)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.TabIndex = 7
        Me.lblMsg.Text = "バックアップからデータファイルを復元します。"
        '
        'lblLabel0
        '
        Me.lblLabel0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLabel0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLabel0.Location = New System.Drawing.Point(11, 29)
        Me.lblLabel0.Name = "lblLabel0"
        Me.lblLabel0.Size = New System.Drawing.Size(99, 22)
        Me.lblLabel0.TabIndex = 1
        Me.lblLabel0.Text = "復元元"
        Me.lblLabel0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInput0
        '
        Me.txtInput0.BackColor = System.Drawing.Color.White
        Me.txtInput0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInput0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInput0.Location = New System.Drawing.Point(111, 29)
        Me.txtInput0.Name = "txtInput0"
        Me.txtInput0.Size = New System.Drawing.Size(380, 22)
        Me.txtInput0.TabIndex = 0
        '
        'btnF1
        '
        Me.btnF1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF1.Location = New System.Drawing.Point(11, 74)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(120, 25)
        Me.btnF1.TabIndex = 4
        Me.btnF1.TabStop = False
        Me.btnF1.Text = "終了(F1)"
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'btnF3
        '
        Me.btnF3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF3.Location = New System.Drawing.Point(140, 74)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(120, 25)
        Me.btnF3.TabIndex = 10
        Me.btnF3.TabStop = False
        Me.btnF3.Text = "実行(F3)"
        Me.btnF3.UseVisualStyleBackColor = True
        Me.btnF3.Visible = False
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 108)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.TabIndex = 5
        Me.lblHelpMsg.Text = "メッセージ表示"
        '
        'frmRestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(504, 134)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.txtInput0)
        Me.Controls.Add(Me.lblLabel0)
        Me.Controls.Add(Me.lblMsg)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRestore"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "リストア"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblLabel0 As System.Windows.Forms.Label
    Friend WithEvents txtInput0 As System.Windows.Forms.TextBox
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
End Class
