Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports GARTENIX.Valnemex.Common.DateMethod.DateMethod

''' <summary>
''' ＣＳＶ出力(請求月の請求データを国保連合会提出用ファイルに書き出す)
''' </summary>
Friend Class Frm_Csv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VisibleChanged also fires when the form is hidden, so the early exit limits the refresh to
    ''' showing. Each show rereads T_設定, so a month changed in Frm_Demand appears the next time this
    ''' form opens.
    ''' </summary>
    Private Sub Frm_Csv_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then
            Exit Sub
        End If

        lbl_Request.Text = lofncRequestKanji()
    End Sub

    ''' <summary>
    ''' 出力: ヘッダー行(項目6)と請求データ1件1行の明細行(項目19)を書き出す。
    ''' ファイルはＦＤチェックが読むＡドライブのルートに、ＦＤチェックと同じ名前で作る。
    ''' </summary>
    Private Sub Cmd_Output_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Output.Click
        Dim rs As Recordset
        Dim loSQL As String
        Dim loRequest As Date
        Dim loType As Integer
        Dim loKikanNo As String
        Dim loName As String
        Dim loYM As String
        Dim loFileNM As String
        Dim loLines As New List(Of String)

        ' Only the first row of T_設定 is read; it is the same settings row that Frm_Est and
        ' Frm_Demand edit.
        rs = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenSnapshot)
        loRequest = rs.Fields("request").Value
        loType = rs.Fields("type").Value
        loName = "" & rs.Fields("name").Value
        '診療年月は請求月の前月
        loYM = DateTimeToWarekiNumberString(DateAdd(DateInterval.Month, -1, loRequest), WarekiNumberStringType.ggyyMM)
        ' Type 1 builds the number from kencd padded to two digits, then tencd, then no padded to
        ' seven digits. For example, kencd 3, tencd 1 and no 12345 give 0310012345.
        If loType = 1 Then
            loKikanNo = VB6.Format(rs.Fields("kencd").Value, "00") & rs.Fields("tencd").Value & VB6.Format(rs.Fields("no").Value, "0000000")
            ' Substring(1) drops the first character of loYM for the file name only; the records
            ' below keep the full loYM.
            loFileNM = loKikanNo & "-2-" & loYM.Substring(1) & ".CSV"
        Else
            ' Other types join the seven-digit no and eda, with a hyphen only in the file name.
            ' For example, no 42 and eda 1 give 00000421 and a name starting 0000042-1-2-.
            loKikanNo = VB6.Format(rs.Fields("no").Value, "0000000") & rs.Fields("eda").Value
            loFileNM = VB6.Format(rs.Fields("no").Value, "0000000") & "-" & rs.Fields("eda").Value & "-2-" & loYM.Substring(1) & ".CSV"
        End If
        rs.Close()

        loSQL = ""
        loSQL = loSQL & "SELECT T_データ.*, T_基本.name AS 氏名, T_基本.birthday AS 生年月日 " & vbCr
        loSQL = loSQL & "  FROM T_データ " & vbCr
        ' LEFT JOIN keeps a data row even when T_基本 has no person with the same code and
        ' recipient; name and birthday then come through as Null.
        loSQL = loSQL & "  LEFT JOIN T_基本 " & vbCr
        loSQL = loSQL & "    ON T_データ.recipient = T_基本.recipient " & vbCr
        loSQL = loSQL & "   AND T_データ.code = T_基本.code " & vbCr
        loSQL = loSQL & " ORDER BY T_データ.code, T_データ.recipient, T_データ.diagnosis, T_データ.eda"
        rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
        ' Every row of T_データ is read, and the month filter is applied here in the loop rather than
        ' in the SQL.
        Do Until rs.EOF
            '請求月のデータだけを出力する
            If rs.Fields("request").Value = loRequest Then
                ' Details use record type 2 for type 1 settings and 4 otherwise. Treatment is
                ' written only for type 1, and other types keep an empty column there, so both
                ' layouts have the same column positions.
                loLines.Add(IIf(loType = 1, "2", "4") & "," & loKikanNo & "," &
                            IIf(loType = 1, "" & rs.Fields("treatment").Value, "") & "," &
                            loYM & "," & rs.Fields("code").Value & ",2," &
                            rs.Fields("recipient").Value & "," & rs.Fields("氏名").Value & "," &
                            DateTimeToWarekiNumberString(rs.Fields("生年月日").Value, WarekiNumberStringType.ggyyMMdd) & "," &
                            rs.Fields("insurance").Value & "," & rs.Fields("insurance_no").Value & "," &
                            rs.Fields("hospitalization").Value & "," & rs.Fields("ratio").Value & "," &
                            rs.Fields("days").Value & "," & rs.Fields("total").Value & "," & rs.Fields("payment").Value & "," &
                            DateTimeToWarekiNumberString(rs.Fields("diagnosis").Value, WarekiNumberStringType.ggyyMM) & "," &
                            rs.Fields("PublicPay1").Value & "," & rs.Fields("PublicPay2").Value)
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing

        ' With no matching rows the method returns before FileOpen, so no file is created or
        ' overwritten.
        If loLines.Count = 0 Then
            MsgBox("該当データがありません。", MsgBoxStyle.Information, "該当件数チェック")
            Exit Sub
        End If

        ' The lines are buffered first because the header written next carries their count.
        ' OpenMode.Output replaces any existing file of this name.
        FileOpen(1, "a:\" & loFileNM, OpenMode.Output)
        PrintLine(1, IIf(loType = 1, "1", "3") & "," & loYM & "," & loKikanNo & ",2," & loLines.Count & "," & loName)
        For Each loLine As String In loLines
            PrintLine(1, loLine)
        Next
        FileClose(1)

        MsgBox("ＣＳＶファイルを出力しました。" & vbCr & "ファイル名 = [ " & loFileNM & " ]", MsgBoxStyle.Information, "ＣＳＶ出力")
    End Sub

    Private Sub Cmd_Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Back.Click
        Me.Close()
    End Sub
End Class
