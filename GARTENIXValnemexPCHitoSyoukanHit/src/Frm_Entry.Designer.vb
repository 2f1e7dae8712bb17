<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Entry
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
    Public WithEvents lbl_Request As System.Windows.Forms.Label
    Public WithEvents cmb_Code As System.Windows.Forms.ComboBox
    Public WithEvents Label_Code As System.Windows.Forms.Label
    Public WithEvents txt_Recipient As System.Windows.Forms.TextBox
    Public WithEvents Label_Recipient As System.Windows.Forms.Label
    Public WithEvents txt_Name As System.Windows.Forms.TextBox
    Public WithEvents Label_Name As System.Windows.Forms.Label
    Public WithEvents txt_Birthday As System.Windows.Forms.TextBox
    Public WithEvents Label_Birthday As System.Windows.Forms.Label
    Public WithEvents cmb_Treatment As System.Windows.Forms.ComboBox
    Public WithEvents Label_Treatment As System.Windows.Forms.Label
    Public WithEvents cmb_Hospitalization As System.Windows.Forms.ComboBox
    Public WithEvents Label_Hospitalization As System.Windows.Forms.Label
    Public WithEvents cmb_Insurance As System.Windows.Forms.ComboBox
    Public WithEvents Label_Insurance As System.Windows.Forms.Label
    Public WithEvents txt_InsuranceNo As System.Windows.Forms.TextBox
    Public WithEvents Label_InsuranceNo As System.Windows.Forms.Label
    Public WithEvents cmb_Ratio As System.Windows.Forms.ComboBox
    Public WithEvents Label_Ratio As System.Windows.Forms.Label
    Public WithEvents txt_Diagnosis As System.Windows.Forms.TextBox
    Public WithEvents Label_Diagnosis As System.Windows.Forms.Label
    Public WithEvents txt_Days As System.Windows.Forms.TextBox
    Public WithEvents Label_Days As System.Windows.Forms.Label
    Public WithEvents txt_Total As System.Windows.Forms.TextBox
    Public WithEvents Label_Total As System.Windows.Forms.Label
    Public WithEvents txt_Payment As System.Windows.Forms.TextBox
    Public WithEvents Label_Payment As System.Windows.Forms.Label
    Public WithEvents txt_PublicPay1 As System.Windows.Forms.TextBox
    Public WithEvents Label_PublicPay1 As System.Windows.Forms.Label
    Public WithEvents txt_PublicPay2 As System.Windows.Forms.TextBox
    Public WithEvents Label_PublicPay2 As System.Windows.Forms.Label
    Public WithEvents Cmd_Entry As System.Windows.Forms.Button
    Public WithEvents Cmd_Back As System.Windows.Forms.Button
    '注 : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lbl_Request = New System.Windows.Forms.Label()
        Me.cmb_Code = New System.Windows.Forms.ComboBox()
        Me.Label_Code = New System.Windows.Forms.Label()
        Me.txt_Recipient = New System.Windows.Forms.TextBox()
        Me.Label_Recipient = New System.Windows.Forms.Label()
        Me.txt_Name = New System.Windows.Forms.TextBox()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.txt_Birthday = New System.Windows.Forms.TextBox()
        Me.Label_Birthday = New System.Windows.Forms.Label()
        Me.cmb_Treatment = New System.Windows.Forms.ComboBox()
        Me.Label_Treatment = New System.Windows.Forms.Label()
        Me.cmb_Hospitalization = New System.Windows.Forms.ComboBox()
        Me.Label_Hospitalization = New System.Windows.Forms.Label()
        Me.cmb_Insurance = New System.Windows.Forms.ComboBox()
        Me.Label_Insurance = New System.Windows.Forms.Label()
        Me.txt_InsuranceNo = New System.Windows.Forms.TextBox()
        Me.Label_InsuranceNo = New System.Windows.Forms.Label()
        Me.cmb_Ratio = New System.Windows.Forms.ComboBox()
        Me.Label_Ratio = New System.Windows.Forms.Label()
        Me.txt_Diagnosis = New System.Windows.Forms.TextBox()
        Me.Label_Diagnosis = New System.Windows.Forms.Label()
        Me.txt_Days = New System.Windows.Forms.TextBox()
        Me.Label_Days = New System.Windows.Forms.Label()
        Me.txt_Total = New System.Windows.Forms.TextBox()
        Me.Label_Total = New System.Windows.Forms.Label()
        Me.txt_Payment = New System.Windows.Forms.TextBox()
        Me.Label_Payment = New System.Windows.Forms.Label()
        Me.txt_PublicPay1 = New System.Windows.Forms.TextBox()
        Me.Label_PublicPay1 = New System.Windows.Forms.Label()
        Me.txt_PublicPay2 = New System.Windows.Forms.TextBox()
        Me.Label_PublicPay2 = New System.Windows.Forms.Label()
        Me.Cmd_Entry = New System.Windows.Forms.Button()
        Me.Cmd_Back = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Request
        '
        Me.lbl_Request.Location = New System.Drawing.Point(24, 16)
        Me.lbl_Request.Name = "lbl_Request"
        Me.lbl_Request.Size = New System.Drawing.Size(300, 24)
        '
        'Label_Code
        '
        Me.Label_Code.Location = New System.Drawing.Point(24, 52)
        Me.Label_Code.Name = "Label_Code"
        Me.Label_Code.Size = New System.Drawing.Size(200, 20)
        Me.Label_Code.Text = "市町村"
        '
        'cmb_Code
        '
        Me.cmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Code.Location = New System.Drawing.Point(232, 48)
        Me.cmb_Code.Name = "cmb_Code"
        Me.cmb_Code.Size = New System.Drawing.Size(200, 24)
        Me.cmb_Code.TabIndex = 1
        '
        'Label_Recipient
        '
        Me.Label_Recipient.Location = New System.Drawing.Point(24, 84)
        Me.Label_Recipient.Name = "Label_Recipient"
        Me.Label_Recipient.Size = New System.Drawing.Size(200, 20)
        Me.Label_Recipient.Text = "受給者番号"
        '
        'txt_Recipient
        '
        Me.txt_Recipient.MaxLength = 9
        Me.txt_Recipient.Location = New System.Drawing.Point(232, 80)
        Me.txt_Recipient.Name = "txt_Recipient"
        Me.txt_Recipient.Size = New System.Drawing.Size(120, 24)
        Me.txt_Recipient.TabIndex = 2
        '
        'Label_Name
        '
        Me.Label_Name.Location = New System.Drawing.Point(24, 116)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(200, 20)
        Me.Label_Name.Text = "氏名"
        '
        'txt_Name
        '
        Me.txt_Name.MaxLength = 15
        Me.txt_Name.Location = New System.Drawing.Point(232, 112)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(240, 24)
        Me.txt_Name.TabIndex = 3
        '
        'Label_Birthday
        '
        Me.Label_Birthday.Location = New System.Drawing.Point(24, 148)
        Me.Label_Birthday.Name = "Label_Birthday"
        Me.Label_Birthday.Size = New System.Drawing.Size(200, 20)
        Me.Label_Birthday.Text = "生年月日(例 4150101)"
        '
        'txt_Birthday
        '
        Me.txt_Birthday.MaxLength = 7
        Me.txt_Birthday.Location = New System.Drawing.Point(232, 144)
        Me.txt_Birthday.Name = "txt_Birthday"
        Me.txt_Birthday.Size = New System.Drawing.Size(120, 24)
        Me.txt_Birthday.TabIndex = 4
        '
        'Label_Treatment
        '
        Me.Label_Treatment.Location = New System.Drawing.Point(24, 180)
        Me.Label_Treatment.Name = "Label_Treatment"
        Me.Label_Treatment.Size = New System.Drawing.Size(200, 20)
        Me.Label_Treatment.Text = "診療科"
        '
        'cmb_Treatment
        '
        Me.cmb_Treatment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Treatment.Location = New System.Drawing.Point(232, 176)
        Me.cmb_Treatment.Name = "cmb_Treatment"
        Me.cmb_Treatment.Size = New System.Drawing.Size(200, 24)
        Me.cmb_Treatment.TabIndex = 5
        '
        'Label_Hospitalization
        '
        Me.Label_Hospitalization.Location = New System.Drawing.Point(24, 212)
        Me.Label_Hospitalization.Name = "Label_Hospitalization"
        Me.Label_Hospitalization.Size = New System.Drawing.Size(200, 20)
        Me.Label_Hospitalization.Text = "入外"
        '
        'cmb_Hospitalization
        '
        Me.cmb_Hospitalization.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Hospitalization.Location = New System.Drawing.Point(232, 208)
        Me.cmb_Hospitalization.Name = "cmb_Hospitalization"
        Me.cmb_Hospitalization.Size = New System.Drawing.Size(200, 24)
        Me.cmb_Hospitalization.TabIndex = 6
        '
        'Label_Insurance
        '
        Me.Label_Insurance.Location = New System.Drawing.Point(24, 244)
        Me.Label_Insurance.Name = "Label_Insurance"
        Me.Label_Insurance.Size = New System.Drawing.Size(200, 20)
        Me.Label_Insurance.Text = "保険種別"
        '
        'cmb_Insurance
        '
        Me.cmb_Insurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Insurance.Location = New System.Drawing.Point(232, 240)
        Me.cmb_Insurance.Name = "cmb_Insurance"
        Me.cmb_Insurance.Size = New System.Drawing.Size(200, 24)
        Me.cmb_Insurance.TabIndex = 7
        '
        'Label_InsuranceNo
        '
        Me.Label_InsuranceNo.Location = New System.Drawing.Point(24, 276)
        Me.Label_InsuranceNo.Name = "Label_InsuranceNo"
        Me.Label_InsuranceNo.Size = New System.Drawing.Size(200, 20)
        Me.Label_InsuranceNo.Text = "保険者番号"
        '
        'txt_InsuranceNo
        '
        Me.txt_InsuranceNo.MaxLength = 8
        Me.txt_InsuranceNo.Location = New System.Drawing.Point(232, 272)
        Me.txt_InsuranceNo.Name = "txt_InsuranceNo"
        Me.txt_InsuranceNo.Size = New System.Drawing.Size(120, 24)
        Me.txt_InsuranceNo.TabIndex = 8
        '
        'Label_Ratio
        '
        Me.Label_Ratio.Location = New System.Drawing.Point(24, 308)
        Me.Label_Ratio.Name = "Label_Ratio"
        Me.Label_Ratio.Size = New System.Drawing.Size(200, 20)
        Me.Label_Ratio.Text = "割合"
        '
        'cmb_Ratio
        '
        Me.cmb_Ratio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Ratio.Location = New System.Drawing.Point(232, 304)
        Me.cmb_Ratio.Name = "cmb_Ratio"
        Me.cmb_Ratio.Size = New System.Drawing.Size(200, 24)
        Me.cmb_Ratio.TabIndex = 9
        '
        'Label_Diagnosis
        '
        Me.Label_Diagnosis.Location = New System.Drawing.Point(24, 340)
        Me.Label_Diagnosis.Name = "Label_Diagnosis"
        Me.Label_Diagnosis.Size = New System.Drawing.Size(200, 20)
        Me.Label_Diagnosis.Text = "実診療年月(例 50603)"
        '
        'txt_Diagnosis
        '
        Me.txt_Diagnosis.MaxLength = 5
        Me.txt_Diagnosis.Location = New System.Drawing.Point(232, 336)
        Me.txt_Diagnosis.Name = "txt_Diagnosis"
        Me.txt_Diagnosis.Size = New System.Drawing.Size(120, 24)
        Me.txt_Diagnosis.TabIndex = 10
        '
        'Label_Days
        '
        Me.Label_Days.Location = New System.Drawing.Point(24, 372)
        Me.Label_Days.Name = "Label_Days"
        Me.Label_Days.Size = New System.Drawing.Size(200, 20)
        Me.Label_Days.Text = "診療日数"
        '
        'txt_Days
        '
        Me.txt_Days.MaxLength = 2
        Me.txt_Days.Location = New System.Drawing.Point(232, 368)
        Me.txt_Days.Name = "txt_Days"
        Me.txt_Days.Size = New System.Drawing.Size(120, 24)
        Me.txt_Days.TabIndex = 11
        '
        'Label_Total
        '
        Me.Label_Total.Location = New System.Drawing.Point(24, 404)
        Me.Label_Total.Name = "Label_Total"
        Me.Label_Total.Size = New System.Drawing.Size(200, 20)
        Me.Label_Total.Text = "合計点数・請求金額"
        '
        'txt_Total
        '
        Me.txt_Total.MaxLength = 10
        Me.txt_Total.Location = New System.Drawing.Point(232, 400)
        Me.txt_Total.Name = "txt_Total"
        Me.txt_Total.Size = New System.Drawing.Size(120, 24)
        Me.txt_Total.TabIndex = 12
        '
        'Label_Payment
        '
        Me.Label_Payment.Location = New System.Drawing.Point(24, 436)
        Me.Label_Payment.Name = "Label_Payment"
        Me.Label_Payment.Size = New System.Drawing.Size(200, 20)
        Me.Label_Payment.Text = "自己負担額"
        '
        'txt_Payment
        '
        Me.txt_Payment.MaxLength = 10
        Me.txt_Payment.Location = New System.Drawing.Point(232, 432)
        Me.txt_Payment.Name = "txt_Payment"
        Me.txt_Payment.Size = New System.Drawing.Size(120, 24)
        Me.txt_Payment.TabIndex = 13
        '
        'Label_PublicPay1
        '
        Me.Label_PublicPay1.Location = New System.Drawing.Point(24, 468)
        Me.Label_PublicPay1.Name = "Label_PublicPay1"
        Me.Label_PublicPay1.Size = New System.Drawing.Size(200, 20)
        Me.Label_PublicPay1.Text = "公費番号1"
        '
        'txt_PublicPay1
        '
        Me.txt_PublicPay1.MaxLength = 2
        Me.txt_PublicPay1.Location = New System.Drawing.Point(232, 464)
        Me.txt_PublicPay1.Name = "txt_PublicPay1"
        Me.txt_PublicPay1.Size = New System.Drawing.Size(120, 24)
        Me.txt_PublicPay1.TabIndex = 14
        '
        'Label_PublicPay2
        '
        Me.Label_PublicPay2.Location = New System.Drawing.Point(24, 500)
        Me.Label_PublicPay2.Name = "Label_PublicPay2"
        Me.Label_PublicPay2.Size = New System.Drawing.Size(200, 20)
        Me.Label_PublicPay2.Text = "公費番号2"
        '
        'txt_PublicPay2
        '
        Me.txt_PublicPay2.MaxLength = 2
        Me.txt_PublicPay2.Location = New System.Drawing.Point(232, 496)
        Me.txt_PublicPay2.Name = "txt_PublicPay2"
        Me.txt_PublicPay2.Size = New System.Drawing.Size(120, 24)
        Me.txt_PublicPay2.TabIndex = 15
        '
        'Cmd_Entry
        '
        Me.Cmd_Entry.Location = New System.Drawing.Point(24, 536)
        Me.Cmd_Entry.Name = "Cmd_Entry"
        Me.Cmd_Entry.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Entry.TabIndex = 16
        Me.Cmd_Entry.Text = "登録"
        '
        'Cmd_Back
        '
        Me.Cmd_Back.Location = New System.Drawing.Point(232, 536)
        Me.Cmd_Back.Name = "Cmd_Back"
        Me.Cmd_Back.Size = New System.Drawing.Size(137, 41)
        Me.Cmd_Back.TabIndex = 17
        Me.Cmd_Back.Text = "戻る"
        '
        'Frm_Entry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 592)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Request)
        Me.Controls.Add(Me.Label_Code)
        Me.Controls.Add(Me.cmb_Code)
        Me.Controls.Add(Me.Label_Recipient)
        Me.Controls.Add(Me.txt_Recipient)
        Me.Controls.Add(Me.Label_Name)
        Me.Controls.Add(Me.txt_Name)
        Me.Controls.Add(Me.Label_Birthday)
        Me.Controls.Add(Me.txt_Birthday)
        Me.Controls.Add(Me.Label_Treatment)
        Me.Controls.Add(Me.cmb_Treatment)
        Me.Controls.Add(Me.Label_Hospitalization)
        Me.Controls.Add(Me.cmb_Hospitalization)
        Me.Controls.Add(Me.Label_Insurance)
        Me.Controls.Add(Me.cmb_Insurance)
        Me.Controls.Add(Me.Label_InsuranceNo)
        Me.Controls.Add(Me.txt_InsuranceNo)
        Me.Controls.Add(Me.Label_Ratio)
        Me.Controls.Add(Me.cmb_Ratio)
        Me.Controls.Add(Me.Label_Diagnosis)
        Me.Controls.Add(Me.txt_Diagnosis)
        Me.Controls.Add(Me.Label_Days)
        Me.Controls.Add(Me.txt_Days)
        Me.Controls.Add(Me.Label_Total)
        Me.Controls.Add(Me.txt_Total)
        Me.Controls.Add(Me.Label_Payment)
        Me.Controls.Add(Me.txt_Payment)
        Me.Controls.Add(Me.Label_PublicPay1)
        Me.Controls.Add(Me.txt_PublicPay1)
        Me.Controls.Add(Me.Label_PublicPay2)
        Me.Controls.Add(Me.txt_PublicPay2)
        Me.Controls.Add(Me.Cmd_Entry)
        Me.Controls.Add(Me.Cmd_Back)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Frm_Entry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
