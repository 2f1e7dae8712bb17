<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Csv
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
    Public WithEvents Cmd_Output As System.Windows.Forms.Button
    Public WithEvents Cmd_Back As System.Windows.Forms.Button
    Public WithEvents lbl_Request As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    '注 : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Cmd_Output = New System.Windows.Forms.Button()
        Me.Cmd_Back = New System.Windows.Forms.Button()
        Me.lbl_Request = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "請求月"
        '
        'lbl_Request
        '
        Me.lbl_Request.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Request.Location = New System.Drawing.Point(152, 28)
        Me.lbl_Request.Name = "lbl_Request"
        Me.lbl_Request.Size = New System.Drawing.Size(137, 24)
        '
        'Cmd_Output
        '
        Me.Cmd_Output.Location = New System.Drawing.Point(24, 88)
        Me.Cmd_Output.Name = "Cmd_Output"
        Me.Cmd_Output.Size = New System.Drawing.Size(121, 41)
        Me.Cmd_Output.TabIndex = 0
        Me.Cmd_Output.Text = "出力"
        '
        'Cmd_Back
        '
        Me.Cmd_Back.Location = New System.Drawing.Point(168, 88)
        Me.Cmd_Back.Name = "Cmd_Back"
        Me.Cmd_Back.Size = New System.Drawing.Size(121, 41)
        Me.Cmd_Back.TabIndex = 1
        Me.Cmd_Back.Text = "戻る"
        '
        'Frm_Csv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 153)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Request)
        Me.Controls.Add(Me.Cmd_Output)
        Me.Controls.Add(Me.Cmd_Back)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Frm_Csv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ＣＳＶ出力"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
