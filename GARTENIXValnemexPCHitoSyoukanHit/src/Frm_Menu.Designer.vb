<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Menu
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cmd_fdChk As System.Windows.Forms.Button
    Public WithEvents Cmd_Entry As System.Windows.Forms.Button
    Public WithEvents Cmd_Demand As System.Windows.Forms.Button
    Public WithEvents Cmd_End As System.Windows.Forms.Button
    Public WithEvents Cmd_Report As System.Windows.Forms.Button
    Public WithEvents Cmd_Csv As System.Windows.Forms.Button
    Public WithEvents Cmd_Est As System.Windows.Forms.Button
    Public WithEvents lbl_Ver As System.Windows.Forms.Label
    '注 : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Menu))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmd_fdChk = New System.Windows.Forms.Button()
        Me.Cmd_Entry = New System.Windows.Forms.Button()
        Me.Cmd_Demand = New System.Windows.Forms.Button()
        Me.Cmd_End = New System.Windows.Forms.Button()
        Me.Cmd_Report = New System.Windows.Forms.Button()
        Me.Cmd_Csv = New System.Windows.Forms.Button()
        Me.Cmd_Est = New System.Windows.Forms.Button()
        Me.lbl_Ver = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Cmd_fdChk
        '
        Me.Cmd_fdChk.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_fdChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_fdChk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_fdChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_fdChk.Location = New System.Drawing.Point(224, 216)
        Me.Cmd_fdChk.Name = "Cmd_fdChk"
        Me.Cmd_fdChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_fdChk.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_fdChk.TabIndex = 4
        Me.Cmd_fdChk.Text = "ＦＤチェック"
        Me.Cmd_fdChk.UseVisualStyleBackColor = False
        '
        'Cmd_Entry
        '
        Me.Cmd_Entry.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Entry.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Entry.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Entry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Entry.Location = New System.Drawing.Point(56, 216)
        Me.Cmd_Entry.Name = "Cmd_Entry"
        Me.Cmd_Entry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Entry.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Entry.TabIndex = 1
        Me.Cmd_Entry.Text = "入力"
        Me.Cmd_Entry.UseVisualStyleBackColor = False
        '
        'Cmd_Demand
        '
        Me.Cmd_Demand.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Demand.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Demand.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Demand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Demand.Location = New System.Drawing.Point(56, 144)
        Me.Cmd_Demand.Name = "Cmd_Demand"
        Me.Cmd_Demand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Demand.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Demand.TabIndex = 0
        Me.Cmd_Demand.Text = "請求月"
        Me.Cmd_Demand.UseVisualStyleBackColor = False
        '
        'Cmd_End
        '
        Me.Cmd_End.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_End.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_End.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_End.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_End.Location = New System.Drawing.Point(56, 360)
        Me.Cmd_End.Name = "Cmd_End"
        Me.Cmd_End.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_End.Size = New System.Drawing.Size(305, 41)
        Me.Cmd_End.TabIndex = 6
        Me.Cmd_End.Text = "終了"
        Me.Cmd_End.UseVisualStyleBackColor = False
        '
        'Cmd_Report
        '
        Me.Cmd_Report.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Report.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Report.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Report.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Report.Location = New System.Drawing.Point(56, 288)
        Me.Cmd_Report.Name = "Cmd_Report"
        Me.Cmd_Report.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Report.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Report.TabIndex = 2
        Me.Cmd_Report.Text = "一覧表"
        Me.Cmd_Report.UseVisualStyleBackColor = False
        '
        'Cmd_Csv
        '
        Me.Cmd_Csv.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Csv.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Csv.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Csv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Csv.Location = New System.Drawing.Point(224, 144)
        Me.Cmd_Csv.Name = "Cmd_Csv"
        Me.Cmd_Csv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Csv.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Csv.TabIndex = 3
        Me.Cmd_Csv.Text = "ＣＳＶ出力"
        Me.Cmd_Csv.UseVisualStyleBackColor = False
        '
        'Cmd_Est
        '
        Me.Cmd_Est.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Est.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Est.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd_Est.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Est.Location = New System.Drawing.Point(224, 288)
        Me.Cmd_Est.Name = "Cmd_Est"
        Me.Cmd_Est.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Est.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Est.TabIndex = 5
        Me.Cmd_Est.Text = "初期設定"
        Me.Cmd_Est.UseVisualStyleBackColor = False
        '
        'lbl_Ver
        '
        Me.lbl_Ver.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Ver.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Ver.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Ver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Ver.Location = New System.Drawing.Point(325, 420)
        Me.lbl_Ver.Name = "lbl_Ver"
        Me.lbl_Ver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Ver.Size = New System.Drawing.Size(76, 25)
        Me.lbl_Ver.TabIndex = 9
        Me.lbl_Ver.Text = "Ver.9.99"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(405, 57)
        Me.Label1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(19, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(394, 34)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "ひとり親家庭等医療費入力システム"
        '
        'Frm_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(429, 457)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cmd_fdChk)
        Me.Controls.Add(Me.Cmd_Entry)
        Me.Controls.Add(Me.Cmd_Demand)
        Me.Controls.Add(Me.Cmd_End)
        Me.Controls.Add(Me.Cmd_Report)
        Me.Controls.Add(Me.Cmd_Csv)
        Me.Controls.Add(Me.Cmd_Est)
        Me.Controls.Add(Me.lbl_Ver)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Menu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
#End Region 
End Class
