Imports DAO
Imports GARTENIX.Valnemex.Common.DateMethod.DateMethod

''' <summary>
''' 請求月更新
''' </summary>
Friend Class Frm_Demand
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each show refreshes the label from T_設定 and empties the input box, so an earlier entry is
    ''' not reused.
    ''' </summary>
    Private Sub Frm_Demand_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then
            Exit Sub
        End If

        ' 表示のたびに、設定マスタの請求月を和暦で表示する
        lbl_Request.Text = lofncRequestKanji()
        txt_Request.Text = ""
    End Sub

    ''' <summary>
    ''' 更新: 入力した請求月(元号コード・年・月の5桁)の1日を設定マスタに書き込む
    ''' </summary>
    Private Sub Cmd_Update_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Update.Click
        Dim loRequest As Date?
        Dim rs As Recordset

        loRequest = Nothing
        ' Input is parsed only when its trimmed length is five. Any other length goes straight to
        ' the error message with loRequest still Nothing.
        If Len(Trim(txt_Request.Text)) = 5 Then
            loRequest = WarekiNumberStringToDateTimeNullable(Trim(txt_Request.Text))
        End If
        If Not loRequest.HasValue Then
            MsgBox("請求月を正しく入力してください。(例 令和6年4月 = 50604)", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "入力確認")
            txt_Request.Focus()
            Exit Sub
        End If

        ' Edit works on the first row, so T_設定 must already hold one row. Only its request column
        ' changes, and Frm_Entry and Frm_Csv read that column next.
        rs = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
        With rs
            .Edit()
            .Fields("request").Value = loRequest.Value
            .Update()
        End With
        rs.Close()
        rs = Nothing

        Me.Close()
    End Sub

    Private Sub Cmd_Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Back.Click
        Me.Close()
    End Sub
End Class
