Imports DAO

''' <summary>
''' 初期設定(医療機関・施術機関の設定)
''' </summary>
Friend Class Frm_Est
    Inherits System.Windows.Forms.Form

    Private Sub Frm_Est_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then
            Exit Sub
        End If

        ' 表示のたびに、設定マスタの先頭行を表示する
        Dim rs As Recordset
        rs = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenSnapshot)
        ' With an empty table the boxes keep whatever they showed last time, since nothing is
        ' assigned to them.
        If Not rs.EOF Then
            ' Prefixing an empty string turns a Null column into an empty string for the box.
            txt_Type.Text = "" & rs.Fields("type").Value
            txt_Kencd.Text = "" & rs.Fields("kencd").Value
            txt_Tencd.Text = "" & rs.Fields("tencd").Value
            txt_No.Text = "" & rs.Fields("no").Value
            txt_Eda.Text = "" & rs.Fields("eda").Value
            txt_Name.Text = "" & rs.Fields("name").Value
            txt_Insurance.Text = "" & rs.Fields("insurance").Value
        End If
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' 更新: メニューと同じ項目チェックを行い、設定マスタに書き込む
    ''' </summary>
    Private Sub Cmd_Update_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Update.Click
        Dim rs As Recordset
        Dim wkErrFlg As Boolean = False

        ' These four fields are always required. A type other than 1 or 2 passes once they are
        ' filled, with no further check.
        If Trim(txt_Type.Text) = "" Or Trim(txt_No.Text) = "" Or Trim(txt_Name.Text) = "" Or Trim(txt_Insurance.Text) = "" Then
            wkErrFlg = True
        ElseIf Trim(txt_Type.Text) = "1" Then
            '医療機関は県コードと点数表も必須
            If Trim(txt_Kencd.Text) = "" Or Trim(txt_Tencd.Text) = "" Then
                wkErrFlg = True
            End If
        ElseIf Trim(txt_Type.Text) = "2" Then
            '施術機関は枝番も必須
            If Trim(txt_Eda.Text) = "" Then
                wkErrFlg = True
            End If
        End If
        If wkErrFlg Then
            MsgBox("設定機能にて、項目を設定してください。" & vbCr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
            Exit Sub
        End If

        ' Only the first row is edited, so T_設定 must already hold one. Every box is written, and
        ' blank ones are written as empty strings.
        rs = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
        With rs
            .Edit()
            ' Type is stored as trimmed text; Frm_Csv reads it back as an Integer and compares it
            ' with 1 to choose the number layout.
            .Fields("type").Value = Trim(txt_Type.Text)
            .Fields("kencd").Value = Trim(txt_Kencd.Text)
            .Fields("tencd").Value = Trim(txt_Tencd.Text)
            .Fields("no").Value = Trim(txt_No.Text)
            .Fields("eda").Value = Trim(txt_Eda.Text)
            .Fields("name").Value = Trim(txt_Name.Text)
            .Fields("insurance").Value = Trim(txt_Insurance.Text)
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
