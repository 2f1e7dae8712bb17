<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Est
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents lbl_Type As System.Windows.Forms.Label
    Public WithEvents txt_Type As System.Windows.Forms.TextBox
    Public WithEvents lbl_Kencd As System.Windows.Forms.Label
    Public WithEvents txt_Kencd As System.Windows.Forms.TextBox
    Public WithEvents lbl_Tencd As System.Windows.Forms.Label
    Public WithEvents txt_Tencd As System.Windows.Forms.TextBox
    Public WithEvents lbl_No As System.Windows.Forms.Label
    Public WithEvents txt_No As System.Windows.Forms.TextBox
    Public WithEvents lbl_Eda As System.Windows.Forms.Label
    Public WithEvents txt_Eda As System.Windows.Forms.TextBox
    Public WithEvents lbl_Name As System.Windows.Forms.Label
    Public WithEvents txt_Name As System.Windows.Forms.TextBox
    Public WithEvents lbl_Insurance As System.Windows.Forms.Label
    Public WithEvents txt_Insurance As System.Windows.Forms.TextBox
    Public WithEvents Cmd_Update As System.Windows.Forms.Button
    Public WithEvents Cmd_Back As System.Windows.Forms.Button
    '注 : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lbl_Type = New System.Windows.Forms.Label()
        Me.txt_Type = New System.Windows.Forms.TextBox()
        Me.lbl_Kencd = New System.Windows.Forms.Label()
        Me.txt_Kencd = New System.Windows.Forms.TextBox()
        Me.lbl_Tencd = New System.Windows.Forms.Label()
        Me.txt_Tencd = New System.Windows.Forms.TextBox()
        Me.lbl_No = New System.Windows.Forms.Label()
        Me.txt_No = New System.Windows.Forms.TextBox()
        Me.lbl_Eda = New System.Windows.Forms.Label()
        Me.txt_Eda = New System.Windows.Forms.TextBox()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.txt_Name = New System.Windows.Forms.TextBox()
        Me.lbl_Insurance = New System.Windows.Forms.Label()
        Me.txt_Insurance = New System.Windows.Forms.TextBox()
        Me.Cmd_Update = New System.Windows.Forms.Button()
        Me.Cmd_Back = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Type
        '
        Me.lbl_Type.Location = New System.Drawing.Point(24, 24)
        Me.lbl_Type.Name = "lbl_Type"
        Me.lbl_Type.Size = New System.Drawing.Size(200, 20)
        Me.lbl_Type.Text = "区分(1:医療機関 2:施術機関)"
        '
        'txt_Type
        '
        Me.txt_Type.Location = New System.Drawing.Point(232, 20)
        Me.txt_Type.MaxLength = 1
        Me.txt_Type.Name = "txt_Type"
        Me.txt_Type.Size = New System.Drawing.Size(100, 24)
        Me.txt_Type.TabIndex = 0
        '
        'lbl_Kencd
        '
        Me.lbl_Kencd.Location = New System.Drawing.Point(24, 60)
        Me.lbl_Kencd.Name = "lbl_Kencd"
        Me.lbl_Kencd.Size = New System.Drawing.Size(200, 20)
        Me.lbl_Kencd.Text = "県コード"
        '
        'txt_Kencd
        '
        Me.txt_Kencd.Location = New System.Drawing.Point(232, 56)
        Me.txt_Kencd.MaxLength = 2
        Me.txt_Kencd.Name = "txt_Kencd"
        Me.txt_Kencd.Size = New System.Drawing.Size(100, 24)
        Me.txt_Kencd.TabIndex = 1
        '
        'lbl_Tencd
        '
        Me.lbl_Tencd.Location = New System.Drawing.Point(24, 96)
        Me.lbl_Tencd.Name = "lbl_Tencd"
        Me.lbl_Tencd.Size = New System.Drawing.Size(200, 20)
        Me.lbl_Tencd.Text = "点数表"
        '
        'txt_Tencd
        '
        Me.txt_Tencd.Location = New System.Drawing.Point(232, 92)
        Me.txt_Tencd.MaxLength = 1
        Me.txt_Tencd.Name = "txt_Tencd"
        Me.txt_Tencd.Size = New System.Drawing.Size(100, 24)
        Me.txt_Tencd.TabIndex = 2
        '
        'lbl_No
        '
        Me.lbl_No.Location = New System.Drawing.Point(24, 132)
        Me.lbl_No.Name = "lbl_No"
        Me.lbl_No.Size = New System.Drawing.Size(200, 20)
        Me.lbl_No.Text = "機関番号"
        '
        'txt_No
        '
        Me.txt_No.Location = New System.Drawing.Point(232, 128)
        Me.txt_No.MaxLength = 7
        Me.txt_No.Name = "txt_No"
        Me.txt_No.Size = New System.Drawing.Size(100, 24)
        Me.txt_No.TabIndex = 3
        '
        'lbl_Eda
        '
        Me.lbl_Eda.Location = New System.Drawing.Point(24, 168)
        Me.lbl_Eda.Name = "lbl_Eda"
        Me.lbl_Eda.Size = New System.Drawing.Size(200, 20)
        Me.lbl_Eda.Text = "枝番"
        '
        'txt_Eda
        '
        Me.txt_Eda.Location = New System.Drawing.Point(232, 164)
        Me.txt_Eda.MaxLength = 2
        Me.txt_Eda.Name = "txt_Eda"
        Me.txt_Eda.Size = New System.Drawing.Size(100, 24)
        Me.txt_Eda.TabIndex = 4
        '
        'lbl_Name
        '
        Me.lbl_Name.Location = New System.Drawing.Point(24, 204)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(200, 20)
        Me.lbl_Name.Text = "機関名称"
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(232, 200)
        Me.txt_Name.MaxLength = 40
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(300, 24)
        Me.txt_Name.TabIndex = 5
        '
        'lbl_Insurance
        '
        Me.lbl_Insurance.Location = New System.Drawing.Point(24, 240)
        Me.lbl_Insurance.Name = "lbl_Insurance"
        Me.lbl_Insurance.Size = New System.Drawing.Size(200, 20)
        Me.lbl_Insurance.Text = "保険区分"
        '
        'txt_Insurance
        '
        Me.txt_Insurance.Location = New System.Drawing.Point(232, 236)
        Me.txt_Insurance.MaxLength = 2
        Me.txt_Insurance.Name = "txt_Insurance"
        Me.txt_Insurance.Size = New System.Drawing.Size(100, 24)
        Me.txt_Insurance.TabIndex = 6
        '
        'Cmd_Update
        '
        Me.Cmd_Update.Location = New System.Drawing.Point(24, 288)
        Me.Cmd_Update.Name = "Cmd_Update"
        Me.Cmd_Update.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Update.TabIndex = 7
        Me.Cmd_Update.Text = "更新"
        '
        'Cmd_Back
        '
        Me.Cmd_Back.Location = New System.Drawing.Point(232, 288)
        Me.Cmd_Back.Name = "Cmd_Back"
        Me.Cmd_Back.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Back.TabIndex = 8
        Me.Cmd_Back.Text = "戻る"
        '
        'Frm_Est
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 352)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Type)
        Me.Controls.Add(Me.txt_Type)
        Me.Controls.Add(Me.lbl_Kencd)
        Me.Controls.Add(Me.txt_Kencd)
        Me.Controls.Add(Me.lbl_Tencd)
        Me.Controls.Add(Me.txt_Tencd)
        Me.Controls.Add(Me.lbl_No)
        Me.Controls.Add(Me.txt_No)
        Me.Controls.Add(Me.lbl_Eda)
        Me.Controls.Add(Me.txt_Eda)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.txt_Name)
        Me.Controls.Add(Me.lbl_Insurance)
        Me.Controls.Add(Me.txt_Insurance)
        Me.Controls.Add(Me.Cmd_Update)
        Me.Controls.Add(Me.Cmd_Back)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Frm_Est"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "初期設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
