<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbZipfileOption = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxPassword = New System.Windows.Forms.ComboBox
        Me.tbPassword = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbZipfileOption)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cbxPassword)
        Me.Panel1.Controls.Add(Me.tbPassword)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(447, 198)
        Me.Panel1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(330, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "+ZIPファイル名"
        '
        'tbZipfileOption
        '
        Me.tbZipfileOption.BackColor = System.Drawing.Color.White
        Me.tbZipfileOption.Location = New System.Drawing.Point(185, 162)
        Me.tbZipfileOption.Name = "tbZipfileOption"
        Me.tbZipfileOption.Size = New System.Drawing.Size(142, 19)
        Me.tbZipfileOption.TabIndex = 19
        Me.tbZipfileOption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 12)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "ZIPﾌｧｲﾙ名に連結するｷｰﾜｰﾄﾞ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(106, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(282, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "* 生成と同時にﾊﾟｽﾜｰﾄﾞはクリップﾎﾞｰﾄﾞに保存されています"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(288, 88)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 21)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "履歴表示"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "生成ﾊﾟｽﾜｰﾄﾞ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "* ﾊﾟｽﾜｰﾄﾞ部をｸﾘｯｸで再度保存します"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "ﾊﾟｽﾜｰﾄﾞ強度"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "ﾊﾟｽﾜｰﾄﾞ付きZIPﾌｧｲﾙをﾃﾞｽｸﾄｯﾌﾟに生成します"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "ﾌｧｲﾙ・ﾌｫﾙﾀﾞをこのｳｲﾝﾄﾞｳにﾄﾞﾛｯﾌﾟしてください"
        '
        'cbxPassword
        '
        Me.cbxPassword.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPassword.FormattingEnabled = True
        Me.cbxPassword.Items.AddRange(New Object() {"強（英大文字+英小文字+記号+数字　12桁）", "中（英大文字+英小文字+記号+数字　8桁）", "弱（英大文字+英小文字+記号+数字　4桁）"})
        Me.cbxPassword.Location = New System.Drawing.Point(105, 63)
        Me.cbxPassword.Name = "cbxPassword"
        Me.cbxPassword.Size = New System.Drawing.Size(275, 20)
        Me.cbxPassword.TabIndex = 1
        '
        'tbPassword
        '
        Me.tbPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbPassword.Location = New System.Drawing.Point(105, 89)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.ReadOnly = True
        Me.tbPassword.Size = New System.Drawing.Size(180, 19)
        Me.tbPassword.TabIndex = 0
        Me.tbPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(450, 201)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "fMain"
        Me.Text = "zipBox Version1.00"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxPassword As System.Windows.Forms.ComboBox
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbZipfileOption As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
