Imports DAO
Imports GARTENIX.Valnemex.Common.DateMethod.DateMethod

''' <summary>
''' 入力(請求月の請求データを1件ずつ登録する)
''' </summary>
Friend Class Frm_Entry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loaded on each show. Cmd_Entry uses it both to number branches and to stamp the new row, so
    ''' a month changed later takes effect only when this form is shown again.
    ''' </summary>
    Dim loRequest As Date       '請求月

    Private Sub Frm_Entry_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then
            Exit Sub
        End If

        Dim rs As Recordset
        rs = gbSess.OpenRecordset("SELECT request FROM T_設定", RecordsetTypeEnum.dbOpenSnapshot)
        loRequest = rs.Fields("request").Value
        rs.Close()
        rs = Nothing
        lbl_Request.Text = "請求月　" & DateTimeToWarekiKanji(loRequest, WarekiKanjiType.ggyyMM)

        '選択肢はマスタから作る
        Call losubSetCombo(cmb_Code, "T_市町村")
        Call losubSetCombo(cmb_Treatment, "T_診療科")
        Call losubSetCombo(cmb_Hospitalization, "T_入外区分")
        Call losubSetCombo(cmb_Insurance, "T_保険種別")
        Call losubSetCombo(cmb_Ratio, "T_割合")
        Call losubClear()
    End Sub

    ''' <summary>
    ''' マスタの「コード:名称」をコンボボックスに設定する
    ''' </summary>
    Private Sub losubSetCombo(ByVal cmb As ComboBox, ByVal loTable As String)
        Dim rs As Recordset
        ' The table name is joined into the SQL as given. Each item reads code:name; for example,
        ' code 3 with name X becomes 3:X.
        rs = gbSess.OpenRecordset("SELECT * FROM " & loTable & " ORDER BY code", RecordsetTypeEnum.dbOpenSnapshot)
        cmb.Items.Clear()
        Do Until rs.EOF
            cmb.Items.Add(rs.Fields("code").Value & ":" & rs.Fields("name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' コンボボックスで選んだコード(未選択は空)
    ''' </summary>
    Private Function lofncCode(ByVal cmb As ComboBox) As String
        ' The empty string is what lofncCheck tests for a missing choice. Otherwise the text
        ' before the first colon is the code, so 3:X gives 3.
        If cmb.SelectedIndex < 0 Then
            Return ""
        End If
        Return Split(cmb.Text, ":")(0)
    End Function

    Private Sub losubClear()
        ' Me.Controls holds only the form's direct children, so boxes placed inside a container
        ' are not reset by this loop.
        For Each loCtl As Control In Me.Controls
            If TypeOf loCtl Is TextBox Then
                loCtl.Text = ""
            ElseIf TypeOf loCtl Is ComboBox Then
                CType(loCtl, ComboBox).SelectedIndex = -1
            End If
        Next
    End Sub

    ''' <summary>
    ''' 入力チェック(エラーメッセージを返す。エラーなしは空)
    ''' </summary>
    Private Function lofncCheck() As String
        ' Checks run in screen order and stop at the first failure, so one message is shown at a
        ' time. Treatment and the two public-pay boxes are not checked and may stay empty.
        If lofncCode(cmb_Code) = "" Then
            Return "市町村を選択してください。"
        ElseIf Trim(txt_Recipient.Text) = "" Then
            Return "受給者番号を入力してください。"
        ElseIf Trim(txt_Name.Text) = "" Then
            Return "氏名を入力してください。"
        ElseIf Len(Trim(txt_Birthday.Text)) <> 7 OrElse Not WarekiNumberStringToDateTimeNullable(Trim(txt_Birthday.Text)).HasValue Then
            Return "生年月日を正しく入力してください。(例 平成15年1月1日 = 4150101)"
        ElseIf lofncCode(cmb_Hospitalization) = "" Then
            Return "入外を選択してください。"
        ElseIf lofncCode(cmb_Insurance) = "" Then
            Return "保険種別を選択してください。"
        ElseIf Not IsNumeric(Trim(txt_InsuranceNo.Text)) Then
            Return "保険者番号を入力してください。"
        ElseIf lofncCode(cmb_Ratio) = "" Then
            Return "割合を選択してください。"
        ElseIf Len(Trim(txt_Diagnosis.Text)) <> 5 OrElse Not WarekiNumberStringToDateTimeNullable(Trim(txt_Diagnosis.Text)).HasValue Then
            Return "実診療年月を正しく入力してください。(例 令和6年3月 = 50603)"
        ElseIf Not IsNumeric(Trim(txt_Days.Text)) Then
            Return "診療日数を入力してください。"
        ElseIf Not IsNumeric(Trim(txt_Total.Text)) Then
            Return "合計点数・請求金額を入力してください。"
        ElseIf Not IsNumeric(Trim(txt_Payment.Text)) Then
            Return "自己負担額を入力してください。"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' 登録: 請求データを追加し、受給者を基本データに追加(登録済みなら更新)する
    ''' </summary>
    Private Sub Cmd_Entry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Entry.Click
        Dim rs As Recordset
        Dim loMsg As String
        Dim loCode As String
        Dim loRecipient As String
        Dim loEda As Integer = 0

        loMsg = lofncCheck()
        If loMsg <> "" Then
            MsgBox(loMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "入力確認")
            Exit Sub
        End If
        loCode = lofncCode(cmb_Code)
        loRecipient = Trim(txt_Recipient.Text)

        '枝番は同じ請求月・市町村・受給者の請求データの続き番号
        rs = gbSess.OpenRecordset("SELECT * FROM T_データ", RecordsetTypeEnum.dbOpenSnapshot)
        Do Until rs.EOF
            If rs.Fields("request").Value = loRequest And rs.Fields("code").Value = loCode And rs.Fields("recipient").Value = loRecipient Then
                If rs.Fields("eda").Value > loEda Then
                    loEda = rs.Fields("eda").Value
                End If
            End If
            rs.MoveNext()
        Loop
        rs.Close()

        ' WHERE 1 = 0 opens an empty dynaset on T_データ, which is enough for AddNew without loading
        ' the existing rows.
        rs = gbSess.OpenRecordset("SELECT * FROM T_データ WHERE 1 = 0", RecordsetTypeEnum.dbOpenDynaset)
        With rs
            .AddNew()
            .Fields("request").Value = loRequest
            .Fields("code").Value = loCode
            .Fields("recipient").Value = loRecipient
            .Fields("eda").Value = loEda + 1
            ' With no treatment chosen the column is left Null; Frm_Csv turns it into an empty
            ' string on output.
            If lofncCode(cmb_Treatment) <> "" Then
                .Fields("treatment").Value = lofncCode(cmb_Treatment)
            End If
            .Fields("hospitalization").Value = lofncCode(cmb_Hospitalization)
            .Fields("insurance").Value = lofncCode(cmb_Insurance)
            .Fields("insurance_no").Value = Trim(txt_InsuranceNo.Text)
            .Fields("ratio").Value = lofncCode(cmb_Ratio)
            .Fields("diagnosis").Value = WarekiNumberStringToDateTime(Trim(txt_Diagnosis.Text))
            .Fields("days").Value = CInt(txt_Days.Text)
            .Fields("total").Value = CLng(txt_Total.Text)
            .Fields("payment").Value = CLng(txt_Payment.Text)
            .Fields("PublicPay1").Value = Trim(txt_PublicPay1.Text)
            .Fields("PublicPay2").Value = Trim(txt_PublicPay2.Text)
            .Update()
        End With
        rs.Close()

        ' The scan stops on the first T_基本 row with the same code and recipient. Reaching EOF
        ' means no such row exists, so a new row is added instead of edited.
        rs = gbSess.OpenRecordset("SELECT * FROM T_基本", RecordsetTypeEnum.dbOpenDynaset)
        With rs
            Do Until .EOF
                If .Fields("code").Value = loCode And .Fields("recipient").Value = loRecipient Then
                    Exit Do
                End If
                .MoveNext()
            Loop
            If .EOF Then
                .AddNew()
                .Fields("code").Value = loCode
                .Fields("recipient").Value = loRecipient
            Else
                .Edit()
            End If
            ' Name and birthday are overwritten on every entry. Because Frm_Csv joins on code and
            ' recipient, older data rows of this person are exported with the latest values.
            .Fields("name").Value = Trim(txt_Name.Text)
            .Fields("birthday").Value = WarekiNumberStringToDateTime(Trim(txt_Birthday.Text))
            .Update()
        End With
        rs.Close()
        rs = Nothing

        ' The form stays open with empty inputs, ready for the next entry.
        Call losubClear()
        cmb_Code.Focus()
    End Sub

    Private Sub Cmd_Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Back.Click
        Me.Close()
    End Sub
End Class
