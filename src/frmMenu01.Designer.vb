<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu01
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
        Me.btnEnd = New System.Windows.Forms.Button
        Me.lblTytle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSortHi01 = New System.Windows.Forms.Button
        Me.btnDenp02 = New System.Windows.Forms.Button
        Me.btnDenp01 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnMonita01 = New System.Windows.Forms.Button
        Me.btnExcel02 = New System.Windows.Forms.Button
        Me.btnExcel01 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnKousin01 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnMaster01 = New System.Windows.Forms.Button
        Me.btnMaster02 = New System.Windows.Forms.Button
        Me.btnMaster03 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnExcel04 = New System.Windows.Forms.Button
        Me.btnExcel06 = New System.Windows.Forms.Button
        Me.btnExcel05 = New System.Windows.Forms.Button
        Me.btnMonita02 = New System.Windows.Forms.Button
        Me.btnExcel03 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.btnKousin02 = New System.Windows.Forms.Button
        Me.btnBackUp = New System.Windows.Forms.Button
        Me.btnMente01 = New System.Windows.Forms.Button
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEnd
        '
        Me.btnEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(456, 402)
        Me.btnEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(173, 36)
        Me.btnEnd.TabIndex = 0
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'lblTytle
        '
        Me.lblTytle.AutoSize = True
        Me.lblTytle.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblTytle.Location = New System.Drawing.Point(1, 1)
        Me.lblTytle.Name = "lblTytle"
        Me.lblTytle.Size = New System.Drawing.Size(0, 15)
        Me.lblTytle.TabIndex = 40
        Me.lblTytle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSortHi01)
        Me.GroupBox1.Controls.Add(Me.btnDenp02)
        Me.GroupBox1.Controls.Add(Me.btnDenp01)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(202, 155)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "伝票入力"
        '
        'btnSortHi01
        '
        Me.btnSortHi01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSortHi01.Location = New System.Drawing.Point(16, 110)
        Me.btnSortHi01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSortHi01.Name = "btnSortHi01"
        Me.btnSortHi01.Size = New System.Drawing.Size(173, 36)
        Me.btnSortHi01.TabIndex = 3
        Me.btnSortHi01.Text = "請求データ日付並替"
        Me.btnSortHi01.UseVisualStyleBackColor = True
        '
        'btnDenp02
        '
        Me.btnDenp02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDenp02.Location = New System.Drawing.Point(16, 66)
        Me.btnDenp02.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDenp02.Name = "btnDenp02"
        Me.btnDenp02.Size = New System.Drawing.Size(173, 36)
        Me.btnDenp02.TabIndex = 2
        Me.btnDenp02.Text = "入金入力"
        Me.btnDenp02.UseVisualStyleBackColor = True
        '
        'btnDenp01
        '
        Me.btnDenp01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDenp01.Location = New System.Drawing.Point(16, 22)
        Me.btnDenp01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDenp01.Name = "btnDenp01"
        Me.btnDenp01.Size = New System.Drawing.Size(173, 36)
        Me.btnDenp01.TabIndex = 1
        Me.btnDenp01.Text = "売上伝票入力"
        Me.btnDenp01.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnMonita01)
        Me.GroupBox2.Controls.Add(Me.btnExcel02)
        Me.GroupBox2.Controls.Add(Me.btnExcel01)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 191)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(202, 155)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "請求資料"
        '
        'btnMonita01
        '
        Me.btnMonita01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMonita01.Location = New System.Drawing.Point(16, 22)
        Me.btnMonita01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMonita01.Name = "btnMonita01"
        Me.btnMonita01.Size = New System.Drawing.Size(173, 36)
        Me.btnMonita01.TabIndex = 4
        Me.btnMonita01.Text = "請求書モニタ"
        Me.btnMonita01.UseVisualStyleBackColor = True
        '
        'btnExcel02
        '
        Me.btnExcel02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel02.Location = New System.Drawing.Point(16, 66)
        Me.btnExcel02.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel02.Name = "btnExcel02"
        Me.btnExcel02.Size = New System.Drawing.Size(173, 36)
        Me.btnExcel02.TabIndex = 6
        Me.btnExcel02.Text = "請求一覧表出力"
        Me.btnExcel02.UseVisualStyleBackColor = True
        '
        'btnExcel01
        '
        Me.btnExcel01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel01.Location = New System.Drawing.Point(16, 110)
        Me.btnExcel01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel01.Name = "btnExcel01"
        Me.btnExcel01.Size = New System.Drawing.Size(173, 36)
        Me.btnExcel01.TabIndex = 5
        Me.btnExcel01.Text = "請求書出力"
        Me.btnExcel01.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.btnKousin01)
        Me.GroupBox3.Location = New System.Drawing.Point(24, 352)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 86)
        Me.GroupBox3.TabIndex = 44
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "請求書繰越更新"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(6, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 17)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "請求書を翌月用に更新します。"
        '
        'btnKousin01
        '
        Me.btnKousin01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKousin01.Location = New System.Drawing.Point(16, 22)
        Me.btnKousin01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKousin01.Name = "btnKousin01"
        Me.btnKousin01.Size = New System.Drawing.Size(173, 36)
        Me.btnKousin01.TabIndex = 7
        Me.btnKousin01.Text = "請求書更新"
        Me.btnKousin01.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnMaster01)
        Me.GroupBox4.Controls.Add(Me.btnMaster02)
        Me.GroupBox4.Controls.Add(Me.btnMaster03)
        Me.GroupBox4.Location = New System.Drawing.Point(440, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(202, 153)
        Me.GroupBox4.TabIndex = 45
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "マスター設定"
        '
        'btnMaster01
        '
        Me.btnMaster01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMaster01.Location = New System.Drawing.Point(16, 22)
        Me.btnMaster01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMaster01.Name = "btnMaster01"
        Me.btnMaster01.Size = New System.Drawing.Size(173, 36)
        Me.btnMaster01.TabIndex = 13
        Me.btnMaster01.Text = "得意先設定"
        Me.btnMaster01.UseVisualStyleBackColor = True
        '
        'btnMaster02
        '
        Me.btnMaster02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMaster02.Location = New System.Drawing.Point(16, 65)
        Me.btnMaster02.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMaster02.Name = "btnMaster02"
        Me.btnMaster02.Size = New System.Drawing.Size(173, 36)
        Me.btnMaster02.TabIndex = 14
        Me.btnMaster02.Text = "商品設定"
        Me.btnMaster02.UseVisualStyleBackColor = True
        '
        'btnMaster03
        '
        Me.btnMaster03.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMaster03.Location = New System.Drawing.Point(16, 109)
        Me.btnMaster03.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMaster03.Name = "btnMaster03"
        Me.btnMaster03.Size = New System.Drawing.Size(173, 36)
        Me.btnMaster03.TabIndex = 15
        Me.btnMaster03.Text = "入金区分設定"
        Me.btnMaster03.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnExcel04)
        Me.GroupBox5.Controls.Add(Me.btnExcel06)
        Me.GroupBox5.Controls.Add(Me.btnExcel05)
        Me.GroupBox5.Controls.Add(Me.btnMonita02)
        Me.GroupBox5.Controls.Add(Me.btnExcel03)
        Me.GroupBox5.Location = New System.Drawing.Point(232, 30)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(202, 408)
        Me.GroupBox5.TabIndex = 46
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "資料"
        '
        'btnExcel04
        '
        Me.btnExcel04.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel04.Location = New System.Drawing.Point(16, 64)
        Me.btnExcel04.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel04.Name = "btnExcel04"
        Me.btnExcel04.Size = New System.Drawing.Size(173, 36)
        Me.btnExcel04.TabIndex = 9
        Me.btnExcel04.Text = "得意先台帳印刷"
        Me.btnExcel04.UseVisualStyleBackColor = True
        '
        'btnExcel06
        '
        Me.btnExcel06.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel06.Location = New System.Drawing.Point(16, 198)
        Me.btnExcel06.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel06.Name = "btnExcel06"
        Me.btnExcel06.Size = New System.Drawing.Size(173, 36)
        Me.btnExcel06.TabIndex = 12
        Me.btnExcel06.Text = "入金明細出力"
        Me.btnExcel06.UseVisualStyleBackColor = True
        '
        'btnExcel05
        '
        Me.btnExcel05.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel05.Location = New System.Drawing.Point(16, 153)
        Me.btnExcel05.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel05.Name = "btnExcel05"
        Me.btnExcel05.Size = New System.Drawing.Size(173, 36)
        Me.btnExcel05.TabIndex = 11
        Me.btnExcel05.Text = "売上明細出力"
        Me.btnExcel05.UseVisualStyleBackColor = True
        '
        'btnMonita02
        '
        Me.btnMonita02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMonita02.Location = New System.Drawing.Point(16, 22)
        Me.btnMonita02.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMonita02.Name = "btnMonita02"
        Me.btnMonita02.Size = New System.Drawing.Size(173, 36)
        Me.btnMonita02.TabIndex = 8
        Me.btnMonita02.Text = "得意先台帳モニタ"
        Me.btnMonita02.UseVisualStyleBackColor = True
        '
        'btnExcel03
        '
        Me.btnExcel03.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel03.Location = New System.Drawing.Point(16, 108)
        Me.btnExcel03.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel03.Name = "btnExcel03"
        Me.btnExcel03.Size = New System.Drawing.Size(173, 36)
        Me.btnExcel03.TabIndex = 10
        Me.btnExcel03.Text = "得意先集計表出力"
        Me.btnExcel03.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnRestore)
        Me.GroupBox6.Controls.Add(Me.btnKousin02)
        Me.GroupBox6.Controls.Add(Me.btnBackUp)
        Me.GroupBox6.Controls.Add(Me.btnMente01)
        Me.GroupBox6.Location = New System.Drawing.Point(440, 191)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(202, 188)
        Me.GroupBox6.TabIndex = 47
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "メンテナンス"
        '
        'btnRestore
        '
        Me.btnRestore.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRestore.Location = New System.Drawing.Point(16, 57)
        Me.btnRestore.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(173, 36)
        Me.btnRestore.TabIndex = 17
        Me.btnRestore.Text = "リストア"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'btnKousin02
        '
        Me.btnKousin02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKousin02.Location = New System.Drawing.Point(16, 145)
        Me.btnKousin02.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKousin02.Name = "btnKousin02"
        Me.btnKousin02.Size = New System.Drawing.Size(173, 36)
        Me.btnKousin02.TabIndex = 19
        Me.btnKousin02.Text = "得意先台帳更新"
        Me.btnKousin02.UseVisualStyleBackColor = True
        '
        'btnBackUp
        '
        Me.btnBackUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBackUp.Location = New System.Drawing.Point(16, 22)
        Me.btnBackUp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBackUp.Name = "btnBackUp"
        Me.btnBackUp.Size = New System.Drawing.Size(173, 36)
        Me.btnBackUp.TabIndex = 16
        Me.btnBackUp.Text = "バックアップ"
        Me.btnBackUp.UseVisualStyleBackColor = True
        '
        'btnMente01
        '
        Me.btnMente01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMente01.Location = New System.Drawing.Point(16, 101)
        Me.btnMente01.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMente01.Name = "btnMente01"
        Me.btnMente01.Size = New System.Drawing.Size(173, 36)
        Me.btnMente01.TabIndex = 18
        Me.btnMente01.Text = "メンテナンス" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnMente01.UseVisualStyleBackColor = True
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.AutoSize = True
        Me.lblHelpMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHelpMsg.Location = New System.Drawing.Point(11, 468)
        Me.lblHelpMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(165, 15)
        Me.lblHelpMsg.TabIndex = 48
        Me.lblHelpMsg.Text = "処理を選択して下さい。"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(363, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(279, 22)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "売上請求STD　Ver 3.4"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMenu01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 486)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTytle)
        Me.Controls.Add(Me.btnEnd)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu01"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "作業メニュー"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents lblTytle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSortHi01 As System.Windows.Forms.Button
    Friend WithEvents btnDenp02 As System.Windows.Forms.Button
    Friend WithEvents btnDenp01 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMonita01 As System.Windows.Forms.Button
    Friend WithEvents btnExcel02 As System.Windows.Forms.Button
    Friend WithEvents btnExcel01 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnKousin01 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMaster01 As System.Windows.Forms.Button
    Friend WithEvents btnMaster02 As System.Windows.Forms.Button
    Friend WithEvents btnMaster03 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExcel04 As System.Windows.Forms.Button
    Friend WithEvents btnExcel06 As System.Windows.Forms.Button
    Friend WithEvents btnExcel05 As System.Windows.Forms.Button
    Friend WithEvents btnMonita02 As System.Windows.Forms.Button
    Friend WithEvents btnExcel03 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnKousin02 As System.Windows.Forms.Button
    Friend WithEvents btnBackUp As System.Windows.Forms.Button
    Friend WithEvents btnMente01 As System.Windows.Forms.Button
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
