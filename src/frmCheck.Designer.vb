<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheck
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheck))
Me.Label24 = New System.Windows.Forms.Label()
Me.Label23 = New System.Windows.Forms.Label()
Me.Label22 = New System.Windows.Forms.Label()
Me.Label21 = New System.Windows.Forms.Label()
Me.CmdRet = New System.Windows.Forms.Button()
Me.Label44 = New System.Windows.Forms.Label()
Me.Label43 = New System.Windows.Forms.Label()
Me.Label42 = New System.Windows.Forms.Label()
Me.Label41 = New System.Windows.Forms.Label()
Me.Text14 = New System.Windows.Forms.TextBox()
Me.Text13 = New System.Windows.Forms.TextBox()
Me.Text12 = New System.Windows.Forms.TextBox()
Me.Text11 = New System.Windows.Forms.TextBox()
Me.lblcheckrlt = New System.Windows.Forms.Label()
Me.CmdShowErr = New System.Windows.Forms.Button()
Me.TextLayerList = New System.Windows.Forms.TextBox()
Me.Label1 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.SuspendLayout()
'
'Label24
'
Me.Label24.BackColor = System.Drawing.Color.Blue
Me.Label24.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.Label24.ForeColor = System.Drawing.Color.White
Me.Label24.Location = New System.Drawing.Point(29, 103)
Me.Label24.Name = "Label24"
Me.Label24.Size = New System.Drawing.Size(172, 19)
Me.Label24.TabIndex = 26
Me.Label24.Text = "ファイル未検出"
Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label23
'
Me.Label23.BackColor = System.Drawing.Color.Fuchsia
Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.Label23.ForeColor = System.Drawing.Color.White
Me.Label23.Location = New System.Drawing.Point(29, 78)
Me.Label23.Name = "Label23"
Me.Label23.Size = New System.Drawing.Size(172, 19)
Me.Label23.TabIndex = 25
Me.Label23.Text = "データ長エラー"
Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label22
'
Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.Label22.ForeColor = System.Drawing.Color.White
Me.Label22.Location = New System.Drawing.Point(29, 53)
Me.Label22.Name = "Label22"
Me.Label22.Size = New System.Drawing.Size(172, 19)
Me.Label22.TabIndex = 24
Me.Label22.Text = "禁止文字の使用"
Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label21
'
Me.Label21.BackColor = System.Drawing.Color.Red
Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.Label21.ForeColor = System.Drawing.Color.White
Me.Label21.Location = New System.Drawing.Point(29, 28)
Me.Label21.Name = "Label21"
Me.Label21.Size = New System.Drawing.Size(172, 19)
Me.Label21.TabIndex = 23
Me.Label21.Text = "必須項目未記入"
Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'CmdRet
'
Me.CmdRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.CmdRet.Location = New System.Drawing.Point(234, 206)
Me.CmdRet.Name = "CmdRet"
Me.CmdRet.Size = New System.Drawing.Size(110, 26)
Me.CmdRet.TabIndex = 10
Me.CmdRet.Text = "OK"
Me.CmdRet.UseVisualStyleBackColor = True
'
'Label44
'
Me.Label44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label44.AutoSize = True
Me.Label44.Location = New System.Drawing.Point(347, 106)
Me.Label44.Name = "Label44"
Me.Label44.Size = New System.Drawing.Size(17, 12)
Me.Label44.TabIndex = 21
Me.Label44.Text = "件"
'
'Label43
'
Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label43.AutoSize = True
Me.Label43.Location = New System.Drawing.Point(347, 81)
Me.Label43.Name = "Label43"
Me.Label43.Size = New System.Drawing.Size(17, 12)
Me.Label43.TabIndex = 20
Me.Label43.Text = "件"
'
'Label42
'
Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label42.AutoSize = True
Me.Label42.Location = New System.Drawing.Point(347, 56)
Me.Label42.Name = "Label42"
Me.Label42.Size = New System.Drawing.Size(17, 12)
Me.Label42.TabIndex = 19
Me.Label42.Text = "件"
'
'Label41
'
Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label41.AutoSize = True
Me.Label41.Location = New System.Drawing.Point(347, 31)
Me.Label41.Name = "Label41"
Me.Label41.Size = New System.Drawing.Size(17, 12)
Me.Label41.TabIndex = 18
Me.Label41.Text = "件"
'
'Text14
'
Me.Text14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Text14.BackColor = System.Drawing.SystemColors.Window
Me.Text14.Location = New System.Drawing.Point(222, 103)
Me.Text14.Name = "Text14"
Me.Text14.ReadOnly = True
Me.Text14.Size = New System.Drawing.Size(122, 19)
Me.Text14.TabIndex = 17
Me.Text14.TabStop = False
Me.Text14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Text13
'
Me.Text13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Text13.BackColor = System.Drawing.SystemColors.Window
Me.Text13.Location = New System.Drawing.Point(222, 78)
Me.Text13.Name = "Text13"
Me.Text13.ReadOnly = True
Me.Text13.Size = New System.Drawing.Size(122, 19)
Me.Text13.TabIndex = 16
Me.Text13.TabStop = False
Me.Text13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Text12
'
Me.Text12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Text12.BackColor = System.Drawing.SystemColors.Window
Me.Text12.Location = New System.Drawing.Point(222, 53)
Me.Text12.Name = "Text12"
Me.Text12.ReadOnly = True
Me.Text12.Size = New System.Drawing.Size(122, 19)
Me.Text12.TabIndex = 15
Me.Text12.TabStop = False
Me.Text12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Text11
'
Me.Text11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Text11.BackColor = System.Drawing.SystemColors.Window
Me.Text11.Location = New System.Drawing.Point(222, 28)
Me.Text11.Name = "Text11"
Me.Text11.ReadOnly = True
Me.Text11.Size = New System.Drawing.Size(122, 19)
Me.Text11.TabIndex = 14
Me.Text11.TabStop = False
Me.Text11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'lblcheckrlt
'
Me.lblcheckrlt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.lblcheckrlt.BackColor = System.Drawing.SystemColors.Control
Me.lblcheckrlt.Location = New System.Drawing.Point(29, 174)
Me.lblcheckrlt.Name = "lblcheckrlt"
Me.lblcheckrlt.Size = New System.Drawing.Size(172, 19)
Me.lblcheckrlt.TabIndex = 27
'
'CmdShowErr
'
Me.CmdShowErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.CmdShowErr.Location = New System.Drawing.Point(55, 206)
Me.CmdShowErr.Name = "CmdShowErr"
Me.CmdShowErr.Size = New System.Drawing.Size(122, 26)
Me.CmdShowErr.TabIndex = 20
Me.CmdShowErr.Text = "エラー詳細表示"
Me.CmdShowErr.UseVisualStyleBackColor = True
'
'TextLayerList
'
Me.TextLayerList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.TextLayerList.BackColor = System.Drawing.SystemColors.Window
Me.TextLayerList.Location = New System.Drawing.Point(222, 129)
Me.TextLayerList.Name = "TextLayerList"
Me.TextLayerList.ReadOnly = True
Me.TextLayerList.Size = New System.Drawing.Size(122, 19)
Me.TextLayerList.TabIndex = 17
Me.TextLayerList.TabStop = False
Me.TextLayerList.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Label1
'
Me.Label1.BackColor = System.Drawing.Color.Green
Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.Label1.ForeColor = System.Drawing.Color.White
Me.Label1.Location = New System.Drawing.Point(29, 129)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(172, 19)
Me.Label1.TabIndex = 26
Me.Label1.Text = "レイヤリスト未検出"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label2
'
Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label2.AutoSize = True
Me.Label2.Location = New System.Drawing.Point(347, 132)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(17, 12)
Me.Label2.TabIndex = 21
Me.Label2.Text = "件"
'
'frmCheck
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(386, 244)
Me.Controls.Add(Me.CmdShowErr)
Me.Controls.Add(Me.lblcheckrlt)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.Label24)
Me.Controls.Add(Me.Label23)
Me.Controls.Add(Me.Label22)
Me.Controls.Add(Me.Label21)
Me.Controls.Add(Me.CmdRet)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label44)
Me.Controls.Add(Me.Label43)
Me.Controls.Add(Me.Label42)
Me.Controls.Add(Me.TextLayerList)
Me.Controls.Add(Me.Label41)
Me.Controls.Add(Me.Text14)
Me.Controls.Add(Me.Text13)
Me.Controls.Add(Me.Text12)
Me.Controls.Add(Me.Text11)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmCheck"
Me.Text = "データチェック結果表示"
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CmdRet As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Text14 As System.Windows.Forms.TextBox
    Friend WithEvents Text13 As System.Windows.Forms.TextBox
    Friend WithEvents Text12 As System.Windows.Forms.TextBox
    Friend WithEvents Text11 As System.Windows.Forms.TextBox
    Friend WithEvents lblcheckrlt As System.Windows.Forms.Label
    Friend WithEvents CmdShowErr As System.Windows.Forms.Button
    Friend WithEvents TextLayerList As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
