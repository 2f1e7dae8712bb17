' Implements the main menu of a single-parent household medical subsidy data program: buttons open
' sub-forms, settings in T_設定 are checked, master tables get one-off additions, a list report is
' previewed, and a submitted CSV file on drive A is checked. The file check runs as a chain.
' losubFdChk reads the file line by line and splits each line into the shared loString array.
' lofncStrCheck tests those fields and calls losubErrlog for each problem, and losubErrlog appends
' a formatted line to a text log. The three methods pass state only through class fields:
' loString, loRec, loRErrFlg, loWFlg, loAErrFlg, loFileNM and loHouYmd. loFileNM and loHouYmd must
' therefore be set before any field check or log write happens.
Imports DAO
Imports GrapeCity.ActiveReports
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports GARTENIX.Valnemex.Common.DateMethod
Imports GARTENIX.Valnemex.Common.DateMethod.DateMethod


Friend Class Frm_Menu
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Holds one parsed CSV row: index 0 is the first field and indexes 2 upward hold the rest,
	''' because the parser never writes index 1. A header fills up to index 6 and a detail row up to
	''' index 19. The checker and the logger both read and overwrite these slots, so a value changed
	''' in one method is what the other sees.
	''' </summary>
	Dim loString(21) As String
	''' <summary>
	''' Set when a header row parses into exactly six fields: header slot 3 and slot 6 joined by a
	''' comma.
	''' </summary>
	Dim loKikanno As String
	
	'------------------
	'エラーチェック用
	'------------------
	Dim loRErrFlg As Boolean    'レコードエラー
	''' <summary>
	''' Reset to False at the start of each file check. Any log entry sets it, warning or error.
	''' losubErrlog also uses it to decide whether to delete the old log and write the heading
	''' lines.
	''' </summary>
	Dim loAErrFlg As Boolean    'エラーありフラグ
	''' <summary>
	''' Marks warning-level findings. losubErrlog picks its label from loRErrFlg, not from this
	''' flag.
	''' </summary>
	Dim loWFlg As Boolean       'ワーニングあり（警告）
	Dim loYMDHNS As String      'エラーログファイル
	''' <summary>
	''' Becomes "a:\" plus the expected file name. It is tested with Dir before the file is opened.
	''' </summary>
	Dim loPath As String        '対象ファイルパス
	''' <summary>
	''' Expected CSV file name built from settings. It also names the error log and starts every log
	''' line.
	''' </summary>
	Dim loFileNM As String      '対象ファイル名
	''' <summary>
	''' Raw text of the line being checked, with quotes still in place. Kind 1 log entries print it.
	''' </summary>
	Dim loRec As String
	''' <summary>
	''' Row count declared in header slot 5, shown in the count-mismatch log entry.
	''' </summary>
	Dim loGyoCnt As Integer
	Dim loFileName As String
	''' <summary>
	''' Incremented once per line read, header included. The count-mismatch log entry prints it.
	''' </summary>
	Dim loRCnt As Integer
	''' <summary>
	''' Full path of the error log; losubFdChk opens it in Notepad when errors were logged.
	''' </summary>
	Dim loErrLogPass As String
    ''' <summary>
    ''' Billing month read from settings. lofncStrCheck derives the current and previous month from
    ''' it.
    ''' </summary>
    Dim loHouYmd As DateTime

    ''' <summary>
    ''' CSV出力メニュー選択
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    Private Sub Cmd_Csv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Csv.Click
        ' The menu hides while the modal sub-form is open and comes back when ShowDialog returns.
        ' The other sub-form buttons work the same way.
        Me.Hide()
        Frm_Csv.ShowDialog()
        Me.Show()
    End Sub

    Private Sub Cmd_Demand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Demand.Click
        Me.Hide()
        Frm_Demand.ShowDialog()
        Me.Show()
    End Sub

    Private Sub Cmd_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_End.Click
		' Closing the menu raises FormClosing, which disconnects before the program ends.
		Me.Close()
	End Sub

    ''' <summary>
    ''' 入力処理
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    Private Sub Cmd_Entry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Entry.Click
        ' Runs the master-table updates, then checks the first settings row, and opens the entry
        ' form only if every required setting is present. Each missing group shows its own message
        ' box, so one click can show several messages.
        Dim rs As Recordset
        Dim loStr As String
        Dim wkErrFlg As Boolean = False

        ' Runs on every Entry click, before validation. The Ver value it writes is therefore in
        ' place before the settings are read.
        GappeiAdd()

        rs = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenSnapshot)

        With rs
            ' A table with no rows gets one combined message naming both settings screens.
            If Not .EOF Then
                '設定マスタ項目チェック
                If IsDBNull(.Fields("request").Value) Or .Fields("request").Value.ToString.Trim = "" Then
                    loStr = ""
                    loStr = loStr & "請求月更新機能にて、請求月を設定してください。" & vbCr
                    MsgBox(loStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                    wkErrFlg = True
                End If
                ' The four common settings must all be non-blank; if they are, the type value
                ' picks which extra fields are needed.
                If IsDBNull(.Fields("type").Value) Or (.Fields("type").Value.ToString.Trim = "") Or _
                    (IsDBNull(.Fields("no").Value) Or (.Fields("no").Value.ToString.Trim = "")) Or _
                    (IsDBNull(.Fields("name").Value) Or .Fields("name").Value.ToString.Trim = "") Or _
                    (IsDBNull(.Fields("insurance").Value) Or .Fields("insurance").Value.ToString.Trim = "") Then
                    loStr = ""
                    loStr = loStr & "設定機能にて、項目を設定してください。" & vbCr
                    MsgBox(loStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                    wkErrFlg = True
                Else
                    ' Type 1 also needs kencd and tencd, and type 2 needs eda. Any other type
                    ' value passes with no extra check.
                    If .Fields("type").Value = 1 Then
                        If IsDBNull(.Fields("kencd").Value) Or .Fields("kencd").Value.ToString.Trim = "" Or _
                                (IsDBNull(.Fields("tencd").Value) OrElse (Trim(.Fields("tencd").Value) = "")) Then
                            loStr = ""
                            loStr = loStr & "設定機能にて、項目を設定してください。" & vbCr
                            MsgBox(loStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                            wkErrFlg = True
                        End If
                    ElseIf .Fields("type").Value = 2 Then
                        If IsDBNull(.Fields("eda").Value) Or .Fields("eda").Value.ToString.Trim = "" Then
                            loStr = ""
                            loStr = loStr & "設定機能にて、項目を設定してください。" & vbCr
                            MsgBox(loStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                            wkErrFlg = True
                        End If
                    End If
                End If
            Else
                loStr = ""
                loStr = loStr & "請求月更新機能にて、請求月を設定してください。" & vbCr
                loStr = loStr & "設定機能にて、項目を設定してください。" & vbCr
                MsgBox(loStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                wkErrFlg = True
            End If
        End With

        ' The recordset is closed before the early exit, so it is released whether or not
        ' validation failed.
        rs.Close()
        rs = Nothing


        ' On failure the menu stays visible and the entry form is not shown.
        If wkErrFlg Then
            Exit Sub
        End If


        Me.Hide()
        Frm_Entry.ShowDialog()
        Me.Show()
    End Sub

    Private Sub Cmd_Est_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Est.Click
        Me.Hide()
        Frm_Est.ShowDialog()
        Me.Show()
    End Sub

	Private Sub Cmd_fdChk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_fdChk.Click
		
		Call losubFdChk()
	End Sub

	Private Sub Cmd_Report_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Report.Click
		
		Call losubPrint()
	End Sub

    ''' <summary>
    ''' プレビュー処理
    ''' </summary>
	Private Sub losubPrint()
		' Previews the list report for the current billing month. It reloads the month from
		' settings into gbRequest, builds the report query, and shows the preview only if the
		' query returns at least one row.
		Dim Rep As New REP_ITIRAN2
		Dim rs As Recordset
		Dim loSQL As String
		
		loSQL = ""
		loSQL = loSQL & "SELECT request FROM T_設定 " & vbCr
		' If the settings table has no row, gbRequest keeps whatever value it held before.
		rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
		If Not rs.EOF Then
			If Not IsDBNull(rs.Fields("request").Value) Or rs.Fields("request").Value.ToString.Trim <> "" Then
				gbRequest = Trim(rs.Fields("request").Value)
			End If
		End If
		rs.Close()
		rs = Nothing
		
		
		loSQL = ""
        ' Column aliases are Japanese labels for the list report: name, birth date, municipality,
        ' recipient number, insurance, insurer number, in/out patient, ratio, service month,
        ' points, payment, department and public-expense codes.
        loSQL = loSQL & "SELECT T_基本.name As 氏名, " & vbCr
        loSQL = loSQL & "       T_基本.birthday As 生年月日, " & vbCr
        loSQL = loSQL & "       T_市町村.name As 市町村, " & vbCr
        loSQL = loSQL & "       T_基本.recipient As 受給NO, " & vbCr
        loSQL = loSQL & "       T_保険種別.name As 保険, " & vbCr
        loSQL = loSQL & "       T_データ.insurance_no As 保険番号, " & vbCr
        loSQL = loSQL & "       T_入外区分.name As 入外, " & vbCr
        loSQL = loSQL & "       T_割合.name As 割合, " & vbCr
        loSQL = loSQL & "       T_データ.diagnosis As 実診療年月, " & vbCr
        loSQL = loSQL & "       T_データ.total As 合計点数, " & vbCr
        loSQL = loSQL & "       T_データ.payment As 自己負担額, " & vbCr
        loSQL = loSQL & "       T_診療科.name As 診療科, " & vbCr
        loSQL = loSQL & "       T_データ.PublicPay1 As 公費1, " & vbCr
        loSQL = loSQL & "       T_データ.PublicPay2 As 公費2 " & " " & vbCr
        ' The nested parentheses are the join form the DAO/Jet engine needs when several LEFT
        ' JOINs are chained. Each join adds one lookup table to the data rows.
        loSQL = loSQL & "  FROM (((((T_データ " & vbCr
        loSQL = loSQL & "  LEFT JOIN T_基本 " & vbCr
        loSQL = loSQL & "    ON T_データ.recipient = T_基本.recipient " & vbCr
        loSQL = loSQL & "   AND T_データ.code = T_基本.code) " & vbCr
        loSQL = loSQL & "  LEFT JOIN T_診療科 " & vbCr
        loSQL = loSQL & "    ON T_データ.treatment = T_診療科.code) " & vbCr
        loSQL = loSQL & "  LEFT JOIN T_入外区分 " & vbCr
        loSQL = loSQL & "    ON T_データ.hospitalization = T_入外区分.code) " & vbCr
        loSQL = loSQL & "  LEFT JOIN T_保険種別 " & vbCr
        loSQL = loSQL & "    ON T_データ.insurance = T_保険種別.code) " & vbCr
        loSQL = loSQL & "  LEFT JOIN T_割合 " & vbCr
        loSQL = loSQL & "    ON T_データ.ratio = T_割合.code) " & vbCr
        loSQL = loSQL & "  LEFT  JOIN T_市町村 " & vbCr
        ' The municipality join compares the person's code as text with the numeric municipality
        ' code converted by CStr.
        loSQL = loSQL & "    ON T_基本.code = CStr(T_市町村.code) " & vbCr
        ' Rows with zero total points or zero payment are left out of the list.
        loSQL = loSQL & " WHERE T_データ.total <> 0 " & vbCr
        loSQL = loSQL & "   AND T_データ.payment <> 0 " & vbCr
        ' Doubling single quotes keeps the month text inside the SQL string literal. The request
        ' column is compared as text through CStr.
        loSQL = loSQL & "   AND CStr(T_データ.request) = '" & Replace(gbRequest, "'", "''") & "'" & vbCr
        ' The sort groups rows by municipality code, then recipient, then service month, then
        ' branch number.
        loSQL = loSQL & " ORDER BY T_データ.code, T_データ.recipient, T_データ.diagnosis, T_データ.eda"
		
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor 
		rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
		' This recordset only tests for an empty result; the report gets its rows some other way.
		If rs.EOF Then
			MsgBox("該当データがありません。", MsgBoxStyle.Information, "該当件数チェック")
			System.Windows.Forms.Cursor.Current = Cursors.Default
			rs.Close()
		Else
			' The query text is published in gbSQL before the report runs.
			gbSQL = loSQL
			System.Windows.Forms.Cursor.Current = Cursors.Default
			Using fm As New frm_Preview
				
				' The report is run to completion before its document is handed to the preview
				' form, which shows it modally.
				Rep.Run(False)
				
				fm.ARDocument = Rep.Document
				fm.ShowDialog()
			End Using
			rs.Close()
			rs = Nothing
		End If
	End Sub

	''' <summary>
	''' On load the era table additions run first, then the same settings checks as the Entry
	''' button. Here they only warn and block nothing. The version label is filled last, from Ver.
	''' </summary>
	Private Sub Frm_Menu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		GengoAdd()

		Dim rs As Recordset
		rs = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenSnapshot)
        Dim errStr As String
        ' These checks repeat the Entry button's checks message for message. A change to the
        ' required settings should be made in both places.
        If Not rs.EOF Then
            '設定マスタ項目チェック
            If IsDBNull(rs.Fields("request").Value) Or rs.Fields("request").Value.ToString.Trim = "" Then
                errStr = ""
                errStr = errStr & "請求月更新機能にて、請求月を設定してください。" & vbCr
                MsgBox(errStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
            End If
            If IsDBNull(rs.Fields("type").Value) Or (rs.Fields("type").Value.ToString.Trim = "") Or _
                (IsDBNull(rs.Fields("no").Value) Or (rs.Fields("no").Value.ToString.Trim = "")) Or _
                (IsDBNull(rs.Fields("name").Value) Or rs.Fields("name").Value.ToString.Trim = "") Or _
                (IsDBNull(rs.Fields("insurance").Value) Or rs.Fields("insurance").Value.ToString.Trim = "") Then
                errStr = ""
                errStr = errStr & "設定機能にて、項目を設定してください。" & vbCr
                MsgBox(errStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
            Else
                If rs.Fields("type").Value = 1 Then
                    If IsDBNull(rs.Fields("kencd").Value) Or rs.Fields("kencd").Value.ToString.Trim = "" Or _
                            (IsDBNull(rs.Fields("tencd").Value) OrElse (Trim(rs.Fields("tencd").Value) = "")) Then
                        errStr = ""
                        errStr = errStr & "設定機能にて、項目を設定してください。" & vbCr
                        MsgBox(errStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                    End If
                ElseIf rs.Fields("type").Value = 2 Then
                    If IsDBNull(rs.Fields("eda").Value) Or rs.Fields("eda").Value.ToString.Trim = "" Then
                        errStr = ""
                        errStr = errStr & "設定機能にて、項目を設定してください。" & vbCr
                        MsgBox(errStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
                    End If
                End If
            End If
        Else
            errStr = ""
            errStr = errStr & "請求月更新機能にて、請求月を設定してください。" & vbCr
            errStr = errStr & "設定機能にて、項目を設定してください。" & vbCr
            MsgBox(errStr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "処理確認")
        End If

        If Not rs.EOF Then
			If IsDBNull(rs.Fields("Ver").Value) Or rs.Fields("Ver").Value.ToString.Trim = "" Then
				lbl_Ver.Text = ""
			Else
                ' The value is shown with one decimal place: 3 shows as "Ver.3.0" and 1.12 shows
                ' as "Ver.1.1".
                lbl_Ver.Text = "Ver." & VB6.Format(Trim(rs.Fields("Ver").Value), "#.0")
            End If
		Else
			lbl_Ver.Text = ""
		End If
		rs.Close()
		rs = Nothing
	End Sub
	Private Sub Frm_Menu_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Disconnection runs however the form is closed, including from the End button.
		Call lofncDisConnect()
	End Sub
	
	''' <summary>
	''' Applies updates to the municipality table T_市町村 and records a version number in T_設定.Ver.
	''' When the table has exactly 49 rows it gets codes 50 and 51. The row with code 6 is renamed
	''' on every call. When the table has exactly 51 rows it gets code 52. After all of these, Ver
	''' is set to 3.0 whatever ran.
	''' </summary>
	Private Sub GappeiAdd()
		
		Dim packRecSet As Recordset
		
		Dim loSQL As String
		Dim adoRecSet As Recordset = Nothing
		
		loSQL = ""
		loSQL = loSQL & "SELECT * FROM T_市町村 "
		packRecSet = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenDynaset)
		
		
		' For a DAO dynaset RecordCount is only the full row count after moving to the last
		' record, so this move must come before the count test.
		packRecSet.MoveLast()
        With packRecSet
            ' Counting rows only tells whether codes 50 and 51 are needed. Adding rows some other
            ' way would change which block runs.
            If .RecordCount = 49 Then
                .AddNew()
                .Fields("code").Value = 50
                .Fields("name").Value = "屋久島町"
                .Update()

                .AddNew()
                .Fields("code").Value = 51
                .Fields("name").Value = "南九州市"
                .Update()

                ' Each versioned step edits the first settings row in place. That needs the
                ' settings table to have a row.
                adoRecSet = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
                With adoRecSet
                    .Edit()
                    .Fields("Ver").Value = 1.01
                    .Update()
                    .Close()
                End With
            End If
        End With
		
		packRecSet.MoveFirst()
        With packRecSet
            ' The scan stops at the first row with code 6. The rename runs each time, so it does
            ' not depend on an earlier run.
            Do Until .EOF
                If .Fields("code").Value = 6 Then
                    .Edit()
                    .Fields("name").Value = "伊佐市"
                    .Update()

                    adoRecSet = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
                    With adoRecSet
                        .Edit()
                        .Fields("Ver").Value = 1.11
                        .Update()
                        .Close()
                    End With
                    Exit Do
                End If
                .MoveNext()
            Loop
        End With

        packRecSet.MoveFirst()

        With packRecSet
            ' This test reads RecordCount after the earlier blocks. Whether code 52 is added in
            ' the same call that added 50 and 51 depends on the count DAO reports after those
            ' AddNew calls.
            If .RecordCount = 51 Then
                .AddNew()
                .Fields("code").Value = 52
                .Fields("name").Value = "姶良市"
                .Update()

                adoRecSet = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
                With adoRecSet
                    .Edit()
                    .Fields("Ver").Value = 1.12
                    .Update()
                    .Close()
                End With
            End If
        End With

        ' This write runs on every call, so any Ver value written above never lasts past this
        ' method.
        adoRecSet = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
        With adoRecSet
            .Edit()
            .Fields("Ver").Value = 3.0
            .Update()
        End With

        packRecSet.Close()
		' Only the last settings recordset is open here; each earlier one was closed inside its
		' own block.
		If Not adoRecSet Is Nothing Then
			adoRecSet.Close()
		End If
		
	End Sub
	
	
	''' <summary>
	''' Makes sure era code 5 exists in both era tables, T_元号 and T_元号_生年月日. lofncStrCheck uses them
	''' to turn era names into codes and back. Ver is set to 3.0 only if at least one row was added,
	''' so running this again changes nothing.
	''' </summary>
	Private Sub GengoAdd()
		
		Dim loSQL As String
		Dim adoRecSet As Recordset = Nothing
        Dim adoRecSet2 As Recordset = Nothing
        Dim adoRecSet3 As Recordset = Nothing
        Dim aryUpdFlg As Boolean = False

        '2019.04 令和対応 元号マスタに令和を追加
        loSQL = " select * from T_元号 where code = 5 "
        adoRecSet = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenDynaset)
        With adoRecSet
            ' The query filters on code 5, so an empty result means the row has to be added. No
            ' existing row is changed.
            If adoRecSet.EOF Then
                .AddNew()
                .Fields("code").Value = 5
                .Fields("name").Value = "令和"
                .Update()
                aryUpdFlg = True
            End If
        End With

        loSQL = " select * from T_元号_生年月日 where code = 5 "
        adoRecSet2 = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenDynaset)
        With adoRecSet2
            If adoRecSet2.EOF Then
                .AddNew()
                .Fields("code").Value = 5
                .Fields("name").Value = "令和"
                .Update()
                aryUpdFlg = True
            End If
        End With

        ' One flag covers both tables, so Ver is written once even if both rows were added.
        If aryUpdFlg Then
            adoRecSet3 = gbSess.OpenRecordset("SELECT * FROM T_設定", RecordsetTypeEnum.dbOpenDynaset)
            With adoRecSet3
                .Edit()
                .Fields("Ver").Value = 3.0
                .Update()
            End With
        End If


        ' Both era recordsets are always opened, so both are closed without a Nothing check. The
        ' settings one exists only when an update ran.
        adoRecSet.Close()
        adoRecSet2.Close()
        If Not adoRecSet3 Is Nothing Then
            adoRecSet3.Close()
        End If

    End Sub

    ''' <summary>
    ''' Checks the submission CSV on drive A against the format rules in lofncStrCheck. After the
    ''' user confirms, it builds the expected file name from settings and opens the file. The first
    ''' line is parsed as a header of six fields and every later line as a detail row of nineteen.
    ''' Each row is checked only when its field count is exact. At the end it reports whether
    ''' anything was logged.
    ''' </summary>
    Private Sub losubFdChk()


        Dim loStr As String
        loStr = ""
        loStr = loStr & "国保連合会提出用フロッピーのチェックを行います。" & vbCr
        loStr = loStr & "フロッピーをセットして下さい。"
        ' Cancel leaves the method before any state changes.
        If MsgBox(loStr, MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "確認") = MsgBoxResult.Cancel Then
            Exit Sub
        End If


        Dim rs As Recordset
        loStr = ""
        loStr = loStr & "SELECT * FROM T_設定 " & vbCr
        rs = gbSess.OpenRecordset(loStr, RecordsetTypeEnum.dbOpenSnapshot)
        If Not rs.EOF Then
            loPath = "a:"
            ' Type 1 names start with the two-digit kencd, then tencd and the seven-digit no. For
            ' example, kencd 4 and no 123 give "04", the tencd text, then "0000123". Other types
            ' use the seven-digit no, a hyphen and eda.
            If rs.Fields("type").Value = 1 Then
                loFileNM = ""
                'ひと県内コードのゼロパディング問題改修[H30.11.20]-------
                loFileNM = loFileNM & VB6.Format(rs.Fields("Kencd").Value, "00") _
                & rs.Fields("tencd").Value _
                & VB6.Format(rs.Fields("no").Value, "0000000") _
                & "-2-" & DateTimeToWarekiNumberString(DateAdd(DateInterval.Month, -1, rs.Fields("request").Value), WarekiNumberStringType.ggyyMM).Substring(1) & ".CSV"
            Else
                'ひと県内コードのゼロパディング問題改修[H30.11.20]-------
                loFileNM = ""
                loFileNM = loFileNM & VB6.Format(rs.Fields("no").Value, "0000000") & "-"
                ' The month part is the billing month minus one, in wareki number form with its
                ' leading era digit removed.
                loFileNM = loFileNM & rs.Fields("eda").Value _
                            & "-2-" & DateTimeToWarekiNumberString(DateAdd(DateInterval.Month, -1, rs.Fields("request").Value), WarekiNumberStringType.ggyyMM).Substring(1) & ".CSV"
            End If
            loPath = loPath & "\" & loFileNM
            ' Stored for lofncStrCheck, which takes its current-month and previous-month limits
            ' from it.
            loHouYmd = rs.Fields("request").Value
        End If
        rs.Close()
        rs = Nothing

        ' A missing file, or one with a different name, stops the check before the file is opened
        ' or the log is touched.
        If (Dir(loPath)) = "" Then
            loStr = ""
            loStr = loStr & "ＣＳＶファイルが登録されていないか、名称が正しくありません。" & vbCr
            loStr = loStr & "当月のＣＳＶファイル名 = [ " & loFileNM & " ]"
            MsgBox(loStr, MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If

        ' File number 5 is for the CSV and losubErrlog uses number 4, so both can be open at once.
        ' The Finally below closes 5 even if a conversion inside the loop throws.
        FileOpen(5, loPath, Microsoft.VisualBasic.OpenMode.Input)
        '途中で例外になっても、次のチェックで開けるよう Finally で閉じる
        Try

        Dim loCBuf As String
        Dim loCnt As Short
        Dim loCnt2 As Short
        Dim loHDet As Boolean   'ヘッダー用：True　明細：False
        Dim loHflg As Boolean   'ヘッダー行エラーチェック

        ' Only the first line read is treated as the header.
        loHDet = True
        loAErrFlg = False
        Do While Not EOF(5)

            ' Per-row flags start clear, so losubErrlog labels each row from that row's own checks
            ' only.
            loRErrFlg = False
            loWFlg = False
            loHflg = False

            If loHDet Then
                loRec = ""
                loRec = LineInput(5)

                ' Every double quote is removed before splitting. A comma inside a quoted field is
                ' therefore treated as a field separator.
                loCBuf = Replace(loRec, """", "")

                loCnt = 0
                loGyoCnt = 0
                Do
                    ' Each pass takes the text up to the next comma. With no comma left, the rest
                    ' of the line is the last field.
                    loCnt2 = InStr(loCBuf, ",")
                    If loCnt2 = 0 Then
                        ' A header needs six fields: slot 0, then slots 2 to 6. A line that runs
                        ' out of commas before slot 6 is logged as short.
                        If loCnt < 6 Then
                            loRErrFlg = True
                            Call losubErrlog(1, "ヘッダーの項目数が不足です", True)
                        ElseIf loCnt = 6 Then
                            loString(loCnt) = loCBuf
                        End If
                        Exit Do
                    ElseIf loCnt2 = 1 Then
                        loString(loCnt) = ""
                    Else
                        ' Mid is one-based, so this takes everything before the comma.
                        loString(loCnt) = Mid(loCBuf, 1, loCnt2 - 1)
                    End If
                    If loCnt = 5 Then
                        ' The declared row count is read as soon as slot 5 is filled, so a
                        ' non-numeric value there raises an exception at this point.
                        loGyoCnt = CInt(loString(5))
                    End If

                    ' This drops the field and its comma.
                    loCBuf = Mid(loCBuf, loCnt2 + 1)
                    loCnt = loCnt + 1

                    ' After the first field the index jumps from 1 to 2, so slot 1 is never filled
                    ' by the parser.
                    If loCnt = 1 Then
                        loCnt = 2
                    End If

                    ' A sixth comma pushes the index past 6, and the header is logged as having
                    ' too many fields.
                    If loCnt > 6 Then
                        loRErrFlg = True
                        Call losubErrlog(1, "ヘッダーの項目数が多いです", True)
                        Exit Do
                    End If

                Loop
                ' The header fields are checked only when there were exactly six. A short or long
                ' header is logged as one structural error instead.
                If loCnt = 6 Then
                    Call lofncStrCheck(True)
                    loKikanno = loString(3) & "," & loString(6)
                    loGyoCnt = CInt(loString(5))
                End If
                loHDet = False

            Else

                loRec = ""
                loRec = LineInput(5)

                loCBuf = Replace(loRec, """", "")

                loCnt = 0
                Do
                    loCnt2 = InStr(loCBuf, ",")
                    If loCnt2 = 0 Then
                        ' A detail row needs nineteen fields, in slots 0 and 2 to 19, which means
                        ' eighteen commas. The split follows the same steps as the header.
                        If loCnt < 19 Then
                            loRErrFlg = True
                            If loHDet Then
                                Call losubErrlog(1, "ヘッダーの項目数が不足です", True)
                            Else
                                Call losubErrlog(1, "明細の項目数が不足です　　", True)
                            End If
                        ElseIf loCnt = 19 Then
                            loString(loCnt) = loCBuf
                        End If
                        Exit Do
                    ElseIf loCnt2 = 1 Then
                        loString(loCnt) = ""
                    Else
                        loString(loCnt) = Mid(loCBuf, 1, loCnt2 - 1)
                    End If

                    loCBuf = Mid(loCBuf, loCnt2 + 1)
                    loCnt = loCnt + 1

                    If loCnt = 1 Then
                        loCnt = 2
                    End If

                    If loCnt > 19 Then
                        loRErrFlg = True
                        If loHDet Then
                            Call losubErrlog(1, "ヘッダーの項目数が多いです", True)
                        Else
                            Call losubErrlog(1, "明細の項目数が多いです　　", True)
                        End If
                        Exit Do
                    End If
                Loop
                ' As with the header, field checks run only for a row with the exact field count.
                If loCnt = 19 Then
                    Call lofncStrCheck(False)
                End If
            End If
            loRCnt = loRCnt + 1
            ' Clearing the flag after every row means every line after the first is read as a
            ' detail row.
            loHDet = False
        Loop
        Finally
            FileClose(5)
        End Try


        ' Any log entry sets loAErrFlg, warnings included. In that case the user is told errors
        ' exist and the log is opened in Notepad without waiting.
        If loAErrFlg Then
            loStr = ""
            loStr = loStr & "ＦＤデータにエラーがあります。" & vbCr
            loStr = loStr & "内容を確認して下さい。"
            MsgBox(loStr, MsgBoxStyle.Exclamation, "エラー")
            Call Shell("NOTEPAD " & loErrLogPass, vbNormalFocus, False)
        Else
            loStr = ""
            loStr = loStr & "ＦＤデータにエラーはありませんでした。"
            MsgBox(loStr, MsgBoxStyle.Information, "エラーなし")
        End If
    End Sub
	
	''' <summary>
	''' Checks one parsed row in loString against the submission rules. The flag passed in says
	''' whether it is the header (True) or a detail row. Most failures set loRErrFlg, log the
	''' problem and return at once, so only the first such failure in a row is logged. Warnings set
	''' loWFlg and usually let checking go on. Month limits come from loHouYmd: no service month may
	''' fall after the billing month, and the month before billing is the expected one.
	''' </summary>
	Public Sub lofncStrCheck(ByRef wkHFlg As Boolean)
		
		Dim RTNY As Date
		Dim loYYYY As String
		Dim loGNNN As String
		Dim loMONN As String
		Dim loSYMD As String
		Dim loSTR As String
		Dim loNMEI As String
		Dim loYYYYH As String
		Dim loGNNNH As String
		Dim loMONNH As String
		Dim loSYMDH As String
		Dim loGNNNB As String = ""
		Dim loGNNNJ As String = ""
		Dim loSQL As String
		Dim rs As Recordset
        Dim loSYMD2 As String
        Dim loSYMD2H As String
		Dim loSS As Long
		Dim loKS As Long
		
		RTNY = loHouYmd
        ' The kanji wareki form is cut by position: two characters of era name, two of year, then
        ' the month starting at index 5.
        loSYMD = DateTimeToWarekiKanji(RTNY, WarekiKanjiType.ggyyMM)
        ' The wareki number form of the billing month is the upper limit for service months.
        ' Five-digit CSV fields are compared with it directly.
        loSYMD2 = DateTimeToWarekiNumberString(RTNY, WarekiNumberStringType.ggyyMM)
        loGNNN = loSYMD.Substring(0, 2)
		loYYYY = loSYMD.Substring(2, 2)
		loMONN = loSYMD.Substring(5, 2)
		loSQL = ""
		loSQL = loSQL & "SELECT * FROM T_元号 " & vbCr
		loSQL = loSQL & " WHERE name = '" & loGNNN & "'"
		loSTR = loGNNN
		' Turns the era name into its code from T_元号. If no row matches, the kanji name is kept.
		rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
		If Not rs.EOF Then
			loGNNN = rs.Fields("code").Value
		End If
		rs.Close()
		rs = Nothing
		
		'請求月の前月分を求めるため請求月を１引く
		'※請求月が２月から１２月なら請求月より１月前に、請求月が１月なら前年１２月にする
		RTNY = DateAdd(DateInterval.Month, -1, RTNY)
        ' This second conversion uses the previous month. Its number form loSYMD2H is the expected
        ' service month, and loSTR ends up holding that month's era name.
        loSYMD = DateTimeToWarekiKanji(RTNY, WarekiKanjiType.ggyyMM)
        loSYMD2H = DateTimeToWarekiNumberString(RTNY, WarekiNumberStringType.ggyyMM)
        loGNNNH = loSYMD.Substring(0, 2)
		loYYYYH = loSYMD.Substring(2, 2)
		loMONNH = loSYMD.Substring(5, 2)
		loSQL = ""
		loSQL = loSQL & "SELECT * FROM T_元号 " & vbCr
		loSQL = loSQL & " WHERE name = '" & loGNNNH & "'"
		loSTR = loGNNNH
		rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
		If Not rs.EOF Then
			loGNNNH = rs.Fields("code").Value
		End If
		rs.Close()
		rs = Nothing

        loNMEI = loSTR & loYYYYH & "年" & VB6.Format(loMONNH, "00") & "月"
		' The header branch checks header slots 0, 2, 3 and 4. The detail branch checks slots 0
		' and 2 to 19.
		If wkHFlg Then						'ヘッダー処理
			'レコード区分
			If Not IsNumeric(loString(0)) Then
				loRErrFlg = True
				Call losubErrlog(2, "レコード区分が数値ではない", True)
				Exit Sub
			ElseIf Not (Len(loString(0)) = 1) Or Not (CDbl(loString(0)) = 1) And Not (CDbl(loString(0)) = 3) Then
				loRErrFlg = True
				Call losubErrlog(2, "レコード区分の文字数不正", True)
				Exit Sub
				'診療年月
			ElseIf Not IsNumeric(loString(2)) Then
				loRErrFlg = True
				Call losubErrlog(2, "診療年月が数値ではない", True)
				Exit Sub
			ElseIf Not (Len(loString(2)) = 5) Then
				loRErrFlg = True
				Call losubErrlog(2, "診療年月の文字数不正", True)
				Exit Sub
			Else
				loSYMD = loSTR & loYYYY & "年" & VB6.Format(loMONN, "00") & "月"
				loSYMDH = loSTR & Mid(loString(2), 2, 2) & "年" & VB6.Format(Mid(loString(2), 4, 2), "00") & "月"

				' The nullable conversion catches impossible values such as month 13 before the
				' non-nullable conversions below run.
				If Not WarekiNumberStringToDateTimeNullable(loString(2)).HasValue Then
					loRErrFlg = True
					Call losubErrlog(2, "診療年月の年月不正", True)
					Exit Sub
				ElseIf WarekiNumberStringToDateTime(loString(2)) > WarekiNumberStringToDateTime(loSYMD2) Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療年月が未来年月", True)
                    Exit Sub
                ElseIf WarekiNumberStringToDateTime(loString(2)) < WarekiNumberStringToDateTime("42404") Then
                    loWFlg = True
                    Call losubErrlog(2, "診療年月が２４年３月以前", True)
                    Exit Sub
                End If
				' A valid month that is not the previous month only warns, and checking goes on.
				If loString(2) <> loSYMD2H Then
					loWFlg = True
					Call losubErrlog(2, "診療年月が当月でない", True)
				End If
				'医療機関・施術機関番号
				If loString(0) = 1 Then
					' Record kind 1 needs a ten-character institution number. Its first nine
					' characters are passed to lofncCheckDigit, and the result must equal the last
					' character, or a warning is logged.
					If Not Len(loString(3)) = 10 Then
						loRErrFlg = True
						Call losubErrlog(2, "医療機関番号の文字数不正", True)
                        Exit Sub
					Else
						If Not lofncCheckDigit(Microsoft.VisualBasic.Left(loString(3), 9)) = Microsoft.VisualBasic.Right(Trim(loString(3)), 1) Then				'Ｄｏａチェック
							loWFlg = True
							Call losubErrlog(2, "★★★医療機関番号の番号不正", True)
						End If
					End If
				ElseIf loString(0) = 3 Then
                    ' Record kind 3 needs a nine-character number whose first seven and last
                    ' characters are numeric. This not-numeric entry is logged as a warning unless
                    ' the error flag is set.
                    If Not IsNumeric(Microsoft.VisualBasic.Left(loString(3), 7)) Or Not IsNumeric(Microsoft.VisualBasic.Right(loString(3), 1)) Then
                        loRErrFlg = True
                        Call losubErrlog(2, "施術機関番号が数値ではない")
                        Exit Sub
                    ElseIf Not Len(loString(3)) = 9 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "施術機関番号の文字数不正", True)
                        Exit Sub
                    End If
                End If
				'事業番号
				If Not IsNumeric(loString(4)) Then
					loRErrFlg = True
					Call losubErrlog(2, "事業番号が数値ではない", True)
					Exit Sub
				ElseIf Not (Len(loString(4)) = 1) Or Not (CDbl(loString(4)) = 2) Then
					loRErrFlg = True
					Call losubErrlog(2, "事業番号の文字数不正", True)
					Exit Sub
				End If
			End If
		Else '                                             明細行チェック
			'コード
			If Not IsNumeric(loString(0)) Then
				loRErrFlg = True
				Call losubErrlog(2, "レコード区分が数値ではない")
				Exit Sub
			ElseIf Not (Len(loString(0)) = 1) Or Not (CDbl(loString(0)) = 2) And Not (CDbl(loString(0)) = 4) Then
				loRErrFlg = True
                Call losubErrlog(2, "レコード区分の文字数不正")
                Exit Sub
                '医療機関・施術機関番号
            ElseIf loString(0) = 2 Then
                ' Kind 2 rows carry a ten-digit institution number with a check digit in slot 2.
                ' Kind 4 rows carry the nine-character form checked as in the header.
                If Not IsNumeric(loString(2)) Then
                    loRErrFlg = True
                    Call losubErrlog(2, "医療機関番号が数値ではない", True)
                    Exit Sub
                ElseIf Not Len(loString(2)) = 10 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "医療機関番号の文字数不正")
                    Exit Sub
                Else
                    If Not lofncCheckDigit(Microsoft.VisualBasic.Left(loString(2), 9)) = Microsoft.VisualBasic.Right(Trim(loString(2)), 1) Then	 'Ｄｏａチェック
                        loWFlg = True
                        Call losubErrlog(2, "★★★医療機関番号の番号不正")
                    End If
                End If
            ElseIf loString(0) = 4 Then
                If Not IsNumeric(Microsoft.VisualBasic.Left(loString(2), 7)) Or Not IsNumeric(Microsoft.VisualBasic.Right(loString(2), 1)) Then
                    loRErrFlg = True
                    Call losubErrlog(2, "施術機関番号が数値ではない")
                    Exit Sub
                ElseIf Not Len(loString(2)) = 9 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "施術機関番号の文字数不正")
                    Exit Sub
                End If
            End If

            '診療科
            If loString(0) = 2 Then
                ' The department code may have at most two characters on kind 2 rows and must be
                ' empty on kind 4 rows.
                If Not Len(loString(3)) < 3 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療科コードの文字数不正")
                    Exit Sub
                End If
            ElseIf loString(0) = 4 Then
                If Not Len(loString(3)) = 0 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療科コードの文字数不正")
                    Exit Sub
                End If
            End If

            '診療年月
            If Not IsNumeric(loString(4)) Then
                loRErrFlg = True
                Call losubErrlog(2, "診療年月が数値ではない")
                Exit Sub
            ElseIf Not (Len(loString(4)) = 5) Then
                loRErrFlg = True
                Call losubErrlog(2, "診療年月の文字数不正")
                Exit Sub
            Else

                loSYMD = loSTR & loYYYY & "年" & VB6.Format(loMONN, "00") & "月"
                loSYMDH = loSTR & Mid(loString(4), 2, 2) & "年" & VB6.Format(Mid(loString(4), 4, 2), "00") & "月"

                ' Detail service months follow the header rules, with one difference: a future
                ' month is logged without leaving the method. loRErrFlg then stays set for the
                ' checks that follow.
                If Not WarekiNumberStringToDateTimeNullable(loString(4)).HasValue Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療年月の年月不正")
                    Exit Sub
                ElseIf WarekiNumberStringToDateTime(loString(4)) > WarekiNumberStringToDateTime(loSYMD2) Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療年月が未来年月")
                End If

                '★診療年月の修正　'2012.09.12
                If WarekiNumberStringToDateTime(loString(4)) < WarekiNumberStringToDateTime("42404") Then
                    loWFlg = True
                    Call losubErrlog(2, "診療年月が24年3月以前")
                End If

                ' Compared as text, so "42404" and " 42404" differ. Fields have no spaces here
                ' because the split does not add any.
                If loString(4) <> loSYMD2H Then
                    loWFlg = True
                    Call losubErrlog(2, "診療年月が当月でない")
                End If
            End If
            '市町村番号
            If Not IsNumeric(loString(5)) Then
                loRErrFlg = True
                Call losubErrlog(2, "市町村番号が数値ではない")
                Exit Sub
            ElseIf Len(loString(5)) > 2 Then
                loRErrFlg = True
                Call losubErrlog(2, "市町村番号の文字数不正")
                Exit Sub
            End If
            '事業番号
            If Not IsNumeric(loString(6)) Then
                loRErrFlg = True
                Call losubErrlog(2, "事業番号が数値ではない")
                Exit Sub
            ElseIf Not (Len(loString(6)) = 1) Or Not (CDbl(loString(6)) = 2) Then
                loRErrFlg = True
                Call losubErrlog(2, "事業番号の文字数不正")
                Exit Sub
            End If
            '受給者番号
            If Len(loString(7)) > 9 Then
                loRErrFlg = True
                Call losubErrlog(2, "受給者番号の文字数不正")
                Exit Sub
            End If

            '氏名
            loString(8) = Trim(loString(8))
            ' A name longer than 15 characters is cut to 15 in slot 8 after the warning. The log
            ' for any later problem in the row shows the shortened name.
            If Len(loString(8)) > 15 Then
                loWFlg = True
                Call losubErrlog(2, "氏名の文字数不正（１５桁以上）")
                loString(8) = Microsoft.VisualBasic.Left(Trim(loString(8)), 15)
            End If

            '生年月日
            If Not IsNumeric(loString(9)) Then
                loRErrFlg = True
                Call losubErrlog(2, "生年月日が数値ではない")
                Exit Sub
            ElseIf Not (Len(loString(9)) = 7) Then
                loRErrFlg = True
                Call losubErrlog(2, "生年月日の文字数不正")
                Exit Sub
            Else

                ' Birth dates are seven digits: era code, year, month and day. The full value must
                ' convert, and its first five digits, the year and month, must not fall after the
                ' expected month.
                If Len(loString(9)) = 7 Then
                    loSQL = ""
                    loSQL = loSQL & "SELECT * FROM T_元号_生年月日 " & vbCr
                    ' The era code in the birth date is looked up in T_元号_生年月日.
                    loSQL = loSQL & " WHERE code = " & Microsoft.VisualBasic.Left(loString(9), 1)
                    rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
                    If Not rs.EOF Then
                        loGNNNB = rs.Fields("name").Value
                    End If
                    rs.Close()

                    loSYMDH = loGNNNB & Mid(loString(9), 2, 2) & "年" & VB6.Format(Mid(loString(9), 4, 2), "00") & "月"

                End If

                If Not WarekiNumberStringToDateTimeNullable(loString(9)).HasValue Then
                    loWFlg = True
                    Call losubErrlog(2, "生年月日の年月不正")
                    Exit Sub
                ElseIf WarekiNumberStringToDateTime(loString(9).Substring(0, 5)) > WarekiNumberStringToDateTime(loSYMD2H) Then
                    loWFlg = True
                    Call losubErrlog(2, "生年月日が未来年月")
                    Exit Sub
                End If
            End If
            '保険区分
            If Not IsNumeric(loString(10)) Then
                loRErrFlg = True
                Call losubErrlog(2, "保険区分が数値ではない")
                Exit Sub
            ElseIf Len(loString(10)) > 1 Then
                loRErrFlg = True
                Call losubErrlog(2, "保険区分の文字数不正")
                Exit Sub
            End If
            '保険者番号
            If Not IsNumeric(loString(11)) Then
                loRErrFlg = True
                Call losubErrlog(2, "保険者番号が数値ではない")
                Exit Sub
            ElseIf Len(loString(11)) > 8 Then
                loRErrFlg = True
                Call losubErrlog(2, "保険者番号の文字数不正")
                Exit Sub
            End If
            '入外区分
            If Not IsNumeric(loString(12)) Then
                loRErrFlg = True
                Call losubErrlog(2, "入外区分が数値ではない")
                Exit Sub
            ElseIf Len(loString(12)) > 1 Then
                loRErrFlg = True
                Call losubErrlog(2, "入外区分の文字数不正")
                Exit Sub
            End If
            '割合
            If Not IsNumeric(loString(13)) Then
                loRErrFlg = True
                Call losubErrlog(2, "割合が数値ではない")
                Exit Sub
            ElseIf Len(loString(13)) > 1 Then
                ' A ratio longer than one character counts as a warning, but it still ends the
                ' check. Otherwise only 1, 2 or 3 is accepted.
                loWFlg = True
                Call losubErrlog(2, "割合の文字数不正")
                Exit Sub
            Else
                If Not (loString(13) = "1" Or loString(13) = "2" Or loString(13) = "3") Then
                    loRErrFlg = True
                    Call losubErrlog(2, "割合値不正")
                    Exit Sub
                End If
            End If
            '診療日数
            If Not Len(loString(14)) < 3 Then
                loRErrFlg = True
                Call losubErrlog(2, "実日数の文字数不正")
                Exit Sub
            End If

            '合計点数
            If Not IsNumeric(loString(15)) Then
                ' Slot 15 is set to 0 before logging, so the log shows 0 for the non-numeric total.
                loString(15) = 0
                If loString(0) = 2 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "合計点数が数値ではない")
                ElseIf loString(0) = 4 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "請求金が数値ではない")
                End If
                Exit Sub
            Else
                ' Slot 15 holds points on kind 2 rows and a billed amount on kind 4 rows, so the
                ' message follows the record kind. A length over ten characters is rejected.
                If Len(loString(15)) > 10 Then
                    If loString(0) = 2 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "合計点数の文字数不正")
                    ElseIf loString(0) = 4 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "請求金の文字数不正")
                    End If
                    Exit Sub
                End If
            End If
            If Not IsNumeric(loString(15)) Then
                loRErrFlg = True
                Call losubErrlog(2, "合計点数が数値ではない")
                Exit Sub
            Else
                If Len(loString(15)) > 10 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "自己負担支払額の文字数不正")
                    Exit Sub
                ElseIf Int(loString(15)) = 0 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "合計点数なし")
                    Exit Sub
                End If
            End If

            '一部負担金
            If Not IsNumeric(loString(16)) Then
                loRErrFlg = True
                Call losubErrlog(2, "自己負担支払額が数値ではない")
                Exit Sub
            Else
                If Len(loString(16)) > 10 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "自己負担支払額の文字数不正")
                    Exit Sub
                ElseIf Int(loString(16)) = 0 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "自己負担支払額なし")
                    Exit Sub
                End If
            End If
            If loString(0) = 4 Then
                loKS = CLng(Int(loString(15)) * Int(loString(13)) * 0.1 - Int(loString(15)) * Int(loString(13)) * 0.1)
                loSS = CLng(Int(loString(15)) * Int(loString(13)) * 0.1 + Int(loString(15)) * Int(loString(13)) * 0.1)
            Else
                ' Worked bounds for record kind 2: the payment must lie within ten percent of
                ' points times ratio. For example, 1000 points at ratio 3 gives 3000, so the
                ' allowed range is 2700 to 3300.
                loKS = CLng(Int(loString(15)) * Int(loString(13)) - Int(loString(15)) * Int(loString(13)) * 0.1)
                loSS = CLng(Int(loString(15)) * Int(loString(13)) + Int(loString(15)) * Int(loString(13)) * 0.1)
            End If
            ' A payment below loKS or above loSS is logged. No flag is set here, so the entry
            ' shows as a warning unless an earlier check in this row set loRErrFlg, such as the
            ' future-month check that does not return.
            If loKS > Int(loString(16)) Or loSS < Int(loString(16)) Then
                Call losubErrlog(2, "自己負担支払額確認")
                Exit Sub
            End If
            '診療年月
            If VB6.Format(loString(17), "00000") = "00000" Or IsDBNull(loString(17)) OrElse loString(17) = "" Then
                ' A blank or all-zero actual service month takes the service month from slot 4 and
                ' is then checked like any other value.
                loString(17) = loString(4)
            End If

            ' The actual service month must be five characters and convert to a real date.
            If Not Len(loString(17)) = 5 Then
                loRErrFlg = True
                Call losubErrlog(2, "実診療年月の文字数不正")
                Exit Sub
            ElseIf Not WarekiNumberStringToDateTimeNullable(loString(17)).HasValue Then
                loRErrFlg = True
                Call losubErrlog(2, "実診療年月の年月不正")
                Exit Sub
            Else

                loSYMDH = loSTR & Mid(loString(4), 2, 2) & "年" & VB6.Format(Mid(loString(4), 4, 2), "00") & "月"

                loSQL = ""
                loSQL = loSQL & "SELECT * FROM T_元号 " & vbCr
                loSQL = loSQL & " WHERE code = " & Microsoft.VisualBasic.Left(loString(17), 1)
                rs = gbSess.OpenRecordset(loSQL, RecordsetTypeEnum.dbOpenSnapshot)
                If Not rs.EOF Then
                    loGNNNJ = rs.Fields("name").Value
                End If
                rs.Close()

                loSYMD = loGNNNJ & Mid(loString(17), 2, 2) & "年" & VB6.Format(Mid(loString(17), 4, 2), "00") & "月"

                ' It may not be later than the row's service month, and it may not be before the
                ' same 42404 limit used above. Both cases are errors.
                If WarekiNumberStringToDateTime(loString(4)) < WarekiNumberStringToDateTime(loString(17)) Then
                    loRErrFlg = True
                    Call losubErrlog(2, "実診療年月が未来年月")
                    Exit Sub
                    '★実診療年月の修正 '2012.09.12
                ElseIf WarekiNumberStringToDateTime(loString(17)) < WarekiNumberStringToDateTime("42404") Then
                    loRErrFlg = True
                    Call losubErrlog(2, "実診療年月が２４年３月以前")
                    Exit Sub
                End If

            End If
            '公費番号１
            If Not Len(loString(18)) < 3 Then
                ' Each public-expense code in slots 18 and 19 may have at most two characters.
                loRErrFlg = True
                Call losubErrlog(2, "公費番号１の文字数不正")
                Exit Sub
            End If

            '公費番号２
            If Not Len(loString(19)) < 3 Then
                loRErrFlg = True
                Call losubErrlog(2, "公費番号２の文字数不正")
                Exit Sub
            End If
            '保険者番号

            If IsDBNull(loString(11)) OrElse loString(11) = "" Then
                loWFlg = True
                Call losubErrlog(2, "保険者番号なし")
            End If
        End If
    End Sub


    ''' <summary>
    ''' エラーロギング
    ''' </summary>
    ''' <param name="wkErrKind">1:レコードエラー 2:警告 3:ヘッダー件数エラー</param>
    ''' <param name="wkErrItem">wkErrKind=1:エラー項目名 wkErrKind=3:エラーメッセージ</param>
    ''' <param name="wkHFlg">wkErrKind=2:ヘッダー行フラグ True:ヘッダー行 False:明細行 </param>
    ''' <remarks></remarks>
    Public Sub losubErrlog(ByRef wkErrKind As Short, Optional ByRef wkErrItem As String = "", Optional ByRef wkHFlg As Short = 0)


        ' Appends one line to the error log, named after loFileNM plus "_Error.txt" in the program
        ' folder. On the first entry of a check run it deletes any old log and writes three
        ' heading lines. The kind number picks the layout: 1 prints the raw record, 2 prints the
        ' parsed fields in columns, and 3 prints the header and detail counts. Callers must set
        ' loRErrFlg before a kind 2 call, because it picks the error or warning label.
        Dim loPrtStr As String
        Dim loStr As String = ""

        'エラーログファイルオープン
        If Not loAErrFlg Then
            loYMDHNS = VB6.Format(Now, "yymmddhhnnss")
        End If
        loErrLogPass = My.Application.Info.DirectoryPath & "\" & loFileNM & "_Error.txt"
        ' The old log is deleted only before the first entry of a run. A run that logs nothing
        ' leaves the previous log where it is.
        If Not loAErrFlg Then
            If Not (Dir(loErrLogPass)) = "" Then
                Kill(loErrLogPass)
            End If
        End If
        ' The log is opened in append mode and closed again for each entry, so every line is on
        ' disk as soon as this method returns.
        FileOpen(4, loErrLogPass, OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
        If wkErrKind = 1 Then         'レコードエラー(項目値不良)
            loStr = VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/エラー/" _
                            & VB6.Format(wkErrItem, "!@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@") & "/" & loRec

        ElseIf wkErrKind = 2 Then     'ワーニング(警告)
            ' Header rows use a shorter layout of slots 0 to 6. Slot 5 goes through Int, so it
            ' must be numeric when a header is logged.
            If loString(0) = "1" Or loString(0) = "3" Then
                loStr = _
                VB6.Format(loString(0) & " ", "@@@") & "|" & _
                VB6.Format(loString(1) & " ", "@@@@@@@") & "|" & _
                VB6.Format(loString(2) & " ", "@@@@@@@@@@@@") & "|" & _
                VB6.Format(loString(3) & " ", "@@@@@@@@@@@@") & "|" & _
                VB6.Format(loString(4) & " ", "@@@@") & "| " & _
                VB6.Format(Int(loString(5)) & " ", "@@@@@@@@@@@@@@@!") & "|" & _
                loString(6)

                If wkHFlg = 0 And loRErrFlg Then
                    loPrtStr = loRec
                End If

            Else
                ' Blank or non-numeric amounts become "0" so the Int calls in the layout below do not
                ' fail. These writes change the shared row array that the caller still holds.
                If Not IsNumeric(loString(15)) Then
                    loString(15) = "0"
                Else
                    loString(15) = Int(loString(15))
                End If
                If Not IsNumeric(loString(16)) Then
                    loString(16) = "0"
                Else
                    loString(16) = Int(loString(16))
                End If

                loStr = _
                VB6.Format(loString(0) & " ", "@@@") & "|" & _
                VB6.Format(loString(1) & " ", "@@@@@@@") & "|" & _
                VB6.Format(loString(2) & " ", "@@@@@@@@@@@@") & "|" & _
                VB6.Format(loString(3) & " ", "@@@@") & "|" & _
                VB6.Format(loString(4) & " ", "@@@@@@@") & "|" & _
                VB6.Format(loString(5) & " ", "@@@@") & "|" & _
                VB6.Format(loString(6) & " ", "@@@") & "|" & _
                VB6.Format(loString(7) & " ", "@@@@@@@@@@@@") & "|" & _
                Microsoft.VisualBasic.Left(loString(8) & "　　　　　　　　　　　　　　　", 10) & "|" & _
                VB6.Format(loString(9), "@@@@@@@@@") & "|" & _
                VB6.Format(loString(10) & " ", "@@@") & "|" & _
                VB6.Format(loString(11) & " ", "@@@@@@@@@@") & "|" & _
                VB6.Format(loString(12) & " ", "@@@@") & "|" & _
                VB6.Format(loString(13) & " ", "@@@@") & "|" & _
                VB6.Format(loString(14) & " ", "@@@@") & "|" & _
                VB6.Format(Int(loString(15)) & " ", "@@@@@@@@@@@@") & "|" & _
                VB6.Format(Int(loString(16)) & " ", "@@@@@@@@@@@@") & "|" & _
                VB6.Format(loString(17) & " ", "@@@@@@@") & "|" & _
                VB6.Format(loString(18) & " ", "@@@@") & "|" & _
                VB6.Format(loString(19) & " ", "@@@@") & "|" & _
                VB6.Format(loString(20) & " ", "@@@@") & "|" & _
                loString(21) & " "

                If wkHFlg = 0 And loRErrFlg Then
                    loPrtStr = loRec
                End If
            End If
            ' The label comes from loRErrFlg, not from wkErrKind. A kind 2 entry after a
            ' warning-only check is printed as ﾜｰﾆﾝｸﾞ, and after an error check as エラー.
            If loRErrFlg Then
                loStr = _
                    VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/エラー/" _
                    & Microsoft.VisualBasic.Left(wkErrItem & "　　　　　　　　　　　　　　　　　　　　　　　　　", 20) _
                    & "/" & loStr
            Else
                loStr = _
                    VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/ﾜｰﾆﾝｸﾞ/" _
                    & Microsoft.VisualBasic.Left(wkErrItem & "　　　　　　　　　　　　　　　　　　　　　　　　　", 20) _
                    & "/" & loStr
            End If
        ElseIf wkErrKind = 3 Then     '件数エラー
            ' Prints the header's declared row count beside loRCnt. loRCnt counts every line read,
            ' header included.
            loStr = _
                        VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/ﾜｰﾆﾝｸﾞ/" & _
                                 "ﾍｯﾀﾞｰ件数          " & VB6.Format(loGyoCnt, "@@@") & "件と明細件数" & VB6.Format(loRCnt, "@@@") & "件の不一致 " & "/" & wkErrItem
        End If

        ' The title and column headings are written only before the first entry. They must be
        ' written before loAErrFlg is set below.
        If Not loAErrFlg Then

            PrintLine(4, "ひとり親家庭等医療　ＦＤデータ確認リスト")
            PrintLine(4, "　")
            PrintLine(4, "ファイル名            /種類  /内容　　　　　　　　      　  　　　　　/    送付  　機関番号     科  診療年月 市町村   受給者番号   氏名                 生年月日 保区 保険番号   入外 負担 日数    点数       自己負担額  実診療  公１ 公２ 返戻  備考")
        End If
		PrintLine(4, loStr)
		FileClose(4)
        ' Setting the flag here makes later calls append without the heading lines, and it tells
        ' losubFdChk that something was logged.
        loAErrFlg = True
    End Sub

End Class
