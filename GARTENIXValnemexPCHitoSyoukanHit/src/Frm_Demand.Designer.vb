<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Demand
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
    Public WithEvents Cmd_Update As System.Windows.Forms.Button
    Public WithEvents Cmd_Back As System.Windows.Forms.Button
    Public WithEvents txt_Request As System.Windows.Forms.TextBox
    Public WithEvents lbl_Request As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    '注 : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Cmd_Update = New System.Windows.Forms.Button()
        Me.Cmd_Back = New System.Windows.Forms.Button()
        Me.txt_Request = New System.Windows.Forms.TextBox()
        Me.lbl_Request = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "現在の請求月"
        '
        'lbl_Request
        '
        Me.lbl_Request.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Request.Location = New System.Drawing.Point(152, 28)
        Me.lbl_Request.Name = "lbl_Request"
        Me.lbl_Request.Size = New System.Drawing.Size(137, 24)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 36)
        Me.Label2.Text = "新しい請求月" & vbCrLf & "(例 50604)"
        '
        'txt_Request
        '
        Me.txt_Request.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_Request.Location = New System.Drawing.Point(152, 80)
        Me.txt_Request.MaxLength = 5
        Me.txt_Request.Name = "txt_Request"
        Me.txt_Request.Size = New System.Drawing.Size(137, 24)
        Me.txt_Request.TabIndex = 0
        '
        'Cmd_Update
        '
        Me.Cmd_Update.Location = New System.Drawing.Point(24, 144)
        Me.Cmd_Update.Name = "Cmd_Update"
        Me.Cmd_Update.Size = New System.Drawing.Size(121, 41)
        Me.Cmd_Update.TabIndex = 1
        Me.Cmd_Update.Text = "更新"
        '
        'Cmd_Back
        '
        Me.Cmd_Back.Location = New System.Drawing.Point(168, 144)
        Me.Cmd_Back.Name = "Cmd_Back"
        Me.Cmd_Back.Size = New System.Drawing.Size(121, 41)
        Me.Cmd_Back.TabIndex = 2
        Me.Cmd_Back.Text = "戻る"
        '
        'Frm_Demand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 209)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Request)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Request)
        Me.Controls.Add(Me.Cmd_Update)
        Me.Controls.Add(Me.Cmd_Back)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Frm_Demand"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求月"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
