<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.cmdKenchiku = New System.Windows.Forms.Button()
        Me.cmdEizen = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.OptHachu2 = New System.Windows.Forms.RadioButton()
        Me.OptHachu1 = New System.Windows.Forms.RadioButton()
        Me.lblProductName2 = New System.Windows.Forms.Label()
        Me.lblProductName1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptMitekiyou = New System.Windows.Forms.RadioButton()
        Me.OptTekiyou = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.OptNasi = New System.Windows.Forms.RadioButton()
        Me.OptAri = New System.Windows.Forms.RadioButton()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdKenchiku
        '
        Me.cmdKenchiku.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKenchiku.Enabled = False
        Me.cmdKenchiku.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKenchiku.Location = New System.Drawing.Point(56, 399)
        Me.cmdKenchiku.Name = "cmdKenchiku"
        Me.cmdKenchiku.Size = New System.Drawing.Size(356, 51)
        Me.cmdKenchiku.TabIndex = 1
        Me.cmdKenchiku.Text = "建築設計業務等"
        Me.cmdKenchiku.UseVisualStyleBackColor = False
        '
        'cmdEizen
        '
        Me.cmdEizen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEizen.Enabled = False
        Me.cmdEizen.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdEizen.Location = New System.Drawing.Point(56, 342)
        Me.cmdEizen.Name = "cmdEizen"
        Me.cmdEizen.Size = New System.Drawing.Size(357, 51)
        Me.cmdEizen.TabIndex = 0
        Me.cmdEizen.Text = "営繕工事"
        Me.cmdEizen.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.OptHachu2)
        Me.Frame2.Controls.Add(Me.OptHachu1)
        Me.Frame2.Location = New System.Drawing.Point(45, 116)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(375, 63)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "発注機関"
        '
        'OptHachu2
        '
        Me.OptHachu2.AutoSize = True
        Me.OptHachu2.Location = New System.Drawing.Point(177, 28)
        Me.OptHachu2.Name = "OptHachu2"
        Me.OptHachu2.Size = New System.Drawing.Size(179, 16)
        Me.OptHachu2.TabIndex = 3
        Me.OptHachu2.Text = "国土交通省官庁営繕事業以外"
        Me.OptHachu2.UseVisualStyleBackColor = True
        '
        'OptHachu1
        '
        Me.OptHachu1.AutoSize = True
        Me.OptHachu1.Checked = True
        Me.OptHachu1.Location = New System.Drawing.Point(16, 28)
        Me.OptHachu1.Name = "OptHachu1"
        Me.OptHachu1.Size = New System.Drawing.Size(155, 16)
        Me.OptHachu1.TabIndex = 3
        Me.OptHachu1.TabStop = True
        Me.OptHachu1.Text = "国土交通省官庁営繕事業"
        Me.OptHachu1.UseVisualStyleBackColor = True
        '
        'lblProductName2
        '
        Me.lblProductName2.AutoSize = True
        Me.lblProductName2.Font = New System.Drawing.Font("MS UI Gothic", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProductName2.ForeColor = System.Drawing.Color.Blue
        Me.lblProductName2.Location = New System.Drawing.Point(47, 56)
        Me.lblProductName2.Name = "lblProductName2"
        Me.lblProductName2.Size = New System.Drawing.Size(373, 27)
        Me.lblProductName2.TabIndex = 6
        Me.lblProductName2.Text = "作成支援・検査システム Ver4.2"
        '
        'lblProductName1
        '
        Me.lblProductName1.AutoSize = True
        Me.lblProductName1.Font = New System.Drawing.Font("MS UI Gothic", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProductName1.ForeColor = System.Drawing.Color.Blue
        Me.lblProductName1.Location = New System.Drawing.Point(40, 29)
        Me.lblProductName1.Name = "lblProductName1"
        Me.lblProductName1.Size = New System.Drawing.Size(152, 27)
        Me.lblProductName1.TabIndex = 5
        Me.lblProductName1.Text = "電子成果品"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(260, 456)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(152, 45)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "戻る"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OptMitekiyou)
        Me.GroupBox1.Controls.Add(Me.OptTekiyou)
        Me.GroupBox1.Location = New System.Drawing.Point(45, 185)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(375, 63)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "i-Construction対応"
        '
        'OptMitekiyou
        '
        Me.OptMitekiyou.AutoSize = True
        Me.OptMitekiyou.Checked = True
        Me.OptMitekiyou.Location = New System.Drawing.Point(88, 29)
        Me.OptMitekiyou.Name = "OptMitekiyou"
        Me.OptMitekiyou.Size = New System.Drawing.Size(59, 16)
        Me.OptMitekiyou.TabIndex = 4
        Me.OptMitekiyou.TabStop = True
        Me.OptMitekiyou.Text = "未適用"
        Me.OptMitekiyou.UseVisualStyleBackColor = True
        '
        'OptTekiyou
        '
        Me.OptTekiyou.AutoSize = True
        Me.OptTekiyou.Location = New System.Drawing.Point(16, 29)
        Me.OptTekiyou.Name = "OptTekiyou"
        Me.OptTekiyou.Size = New System.Drawing.Size(47, 16)
        Me.OptTekiyou.TabIndex = 4
        Me.OptTekiyou.Text = "適用"
        Me.OptTekiyou.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.OptNasi)
        Me.GroupBox2.Controls.Add(Me.OptAri)
        Me.GroupBox2.Location = New System.Drawing.Point(45, 255)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(375, 63)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "地質・土質調査の成果品の有無"
        '
        'OptNasi
        '
        Me.OptNasi.AutoSize = True
        Me.OptNasi.Checked = True
        Me.OptNasi.Location = New System.Drawing.Point(88, 29)
        Me.OptNasi.Name = "OptNasi"
        Me.OptNasi.Size = New System.Drawing.Size(35, 16)
        Me.OptNasi.TabIndex = 5
        Me.OptNasi.TabStop = True
        Me.OptNasi.Text = "無"
        Me.OptNasi.UseVisualStyleBackColor = True
        '
        'OptAri
        '
        Me.OptAri.AutoSize = True
        Me.OptAri.Location = New System.Drawing.Point(16, 29)
        Me.OptAri.Name = "OptAri"
        Me.OptAri.Size = New System.Drawing.Size(35, 16)
        Me.OptAri.TabIndex = 5
        Me.OptAri.Text = "有"
        Me.OptAri.UseVisualStyleBackColor = True
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(456, 522)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdKenchiku)
        Me.Controls.Add(Me.cmdEizen)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.lblProductName2)
        Me.Controls.Add(Me.lblProductName1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.Text = "CALS/EC"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdKenchiku As Button
    Friend WithEvents cmdEizen As Button
    Friend WithEvents Frame2 As GroupBox
    Friend WithEvents OptHachu2 As RadioButton
    Friend WithEvents OptHachu1 As RadioButton
    Friend WithEvents lblProductName2 As Label
    Friend WithEvents lblProductName1 As Label
    Friend WithEvents cmdCancel As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents OptMitekiyou As RadioButton
    Friend WithEvents OptTekiyou As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents OptNasi As RadioButton
    Friend WithEvents OptAri As RadioButton
End Class
