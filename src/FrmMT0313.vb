''' <summary>
''' Collects three numeric ranges (processing date, store and JAN), validates them, copies them into
''' the shared gPara基本 slots, reads the matching purchase detail rows of company gintIni会社 into the
''' shared gDBTableM, and then runs RptMT0313_Out and shows it in a modal preview. Load must run
''' before any click, because it builds mtxtBox, fills gudt項目Data from it and loads the store,
''' supplier, department and maker name tables into shared globals. Slots 1, 3 and 5 of gPara基本 and
''' gudt項目Data carry the date, store and JAN pairs, and the search reads only those slots.
''' </summary>
Public Class mFrmMT0313

    '検索ボックス（添字 = タブインデックス、From は奇数）
    Private mtxtBox() As TextBox

    Private Sub mFrmMT0313_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = gstrPGMID & " 仕入明細（商品別）"
        ' Element 0 is left empty so that the loops from 1 to 6 index the boxes directly: the
        ' pairs (1,2), (3,4) and (5,6) are date, store and JAN.
        mtxtBox = New TextBox() {Nothing, txtS_DATEFrom, txtS_DATETo, txtTENPOFrom, txtTENPOTo, txtJANFrom, txtJANTo}

        '初期値
        txtS_DATEFrom.Text = gintSTART_Date
        ' Both dates start at gintSTART_Date, so the first search covers a single day.
        txtS_DATETo.Text = gintSTART_Date
        txtTENPOFrom.Text = gintIni店舗
        txtTENPOTo.Text = gintIni店舗
        txtJANFrom.Text = "0"
        ' The default JAN range 0 to 9999999999999 admits every code of up to 13 digits, which is
        ' beyond Integer, so these values are always handled as Long.
        txtJANTo.Text = "9999999999999"

        Call sub名称表設定処理()
        ' This must come after mtxtBox is assigned above, because it reads each box's TabIndex.
        Call sub項目設定処理()
        Call subヘッダー項目設定処理()
        gHeaderTitle = "仕入明細（商品別）"

        'プログレスバー
        gcntFP.Dock = DockStyle.Bottom
        Me.Controls.Add(gcntFP)
    End Sub

    Private Sub sub名称表設定処理()
        ' Each call reads the code/name table of the current company into a shared DataTable, so
        ' these tables hold values from the last form load.
        gdtbTenpo = gobjTenpo.fnc名称表_get(gintIni会社)
        gdtbSiire = gobjSiire.fnc名称表_get(gintIni会社)
        gdtbBumon = gobjBumon.fnc名称表_get(gintIni会社)
        gdtbMaker = gobjMaker.fnc名称表_get(gintIni会社)
    End Sub

    Private Sub sub項目設定処理()
        Dim strName() As String = {lblS_DATE.Text, lblTENPO.Text, lblJAN.Text}
        Dim intI As Integer

        For intI = 1 To 6
            ' (intI - 1) \ 2 maps 1,2 to 0, 3,4 to 1 and 5,6 to 2, so both boxes of a pair share
            ' one label; for example, intI = 4 gives lblTENPO.Text.
            gudt項目Data(intI).mstrName = strName((intI - 1) \ 2)
            gudt項目Data(intI).mintIndex = mtxtBox(intI).TabIndex
            'キーは From の項目
            gudt項目Data(intI).mintKey = ((intI - 1) \ 2) * 2 + 1
            gudt項目Data(intI).mintFlag = 1
            gudt項目Data(intI).mintToTxtFlag = 1
        Next
    End Sub

    Private Sub subヘッダー項目設定処理()
        With gudt帳票ヘッダー項目Data(1)
            .mstrHeaderNm1 = "ＪＡＮ"
            .mstrHeaderNm2 = "商品名"
            .mstrHeaderNm3 = "部門"
            .mstrHeaderNm4 = "部門名"
            .mstrHeaderNm5 = "メーカー"
            .mstrHeaderNm6 = "メーカー名"
            .mstrHeaderNm7 = "店舗"
            .mstrHeaderNm8 = "店舗名"
            .mstrHeaderNm9 = "処理日付"
            .mstrHeaderNm10 = "伝票日付"
            .mstrHeaderNm11 = "区分"
            .mstrHeaderNm12 = "伝票番号"
            .mstrHeaderNm13 = "行"
            .mstrHeaderNm14 = "仕入先"
            .mstrHeaderNm15 = "仕入先名"
            .mstrHeaderNm16 = "調合位置"
            .mstrHeaderNm17 = "個数"
            .mstrHeaderNm18 = "下代単価"
            .mstrHeaderNm19 = "下代金額"
            .mstrHeaderNm20 = "上代単価"
            .mstrHeaderNm21 = "上代金額"
            .mstrHeaderNm22 = "担当者"
        End With
    End Sub

    Private Sub btn表示_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn表示.Click
        Dim intI As Integer

        ' Validation must come first, because the CLng calls below throw on text that is not a
        ' number.
        If Not fnc入力チェック() Then
            Exit Sub
        End If

        ' This visits 1, 3 and 5, storing each From box and the To box after it in the same slot,
        ' which is where fnc仕入明細_get reads them; slots 2, 4 and 6 are not set.
        For intI = 1 To 5 Step 2
            gPara基本(intI).lngFrom = CLng(mtxtBox(intI).Text)
            gPara基本(intI).lngTo = CLng(mtxtBox(intI + 1).Text)
        Next

        If Not fnc仕入明細_get() Then
            MsgBox("該当データがありません。")
            Exit Sub
        End If

        Dim rptOut As New RptMT0313_Out
        ' Run must finish before the preview, because the preview takes rptOut.Document as it is
        ' at that point.
        rptOut.Run()
        Call subプレビュー処理(rptOut)
    End Sub

    '入力チェック（数値、From ≦ To）
    Private Function fnc入力チェック() As Boolean
        Dim intI As Integer
        Dim lngValue As Long

        ' All six boxes are parsed before any range is compared, so the second loop's CLng cannot
        ' fail; an empty box or a value beyond Long fails TryParse, and focus goes to the first
        ' such box.
        For intI = 1 To 6
            If Not Long.TryParse(mtxtBox(intI).Text, lngValue) Then
                MsgBox(gudt項目Data(intI).mstrName & "を数値で入力してください。")
                mtxtBox(intI).Focus()
                Return False
            End If
        Next
        For intI = 1 To 5 Step 2
            ' Only From greater than To is rejected, so equal bounds such as store 1 to 1 pass;
            ' the message uses the From slot's name.
            If CLng(mtxtBox(intI).Text) > CLng(mtxtBox(intI + 1).Text) Then
                MsgBox(gudt項目Data(intI).mstrName & "の範囲が正しくありません。")
                mtxtBox(intI).Focus()
                Return False
            End If
        Next
        Return True
    End Function

    '仕入明細の取得（会社、処理日付・店舗・JAN の範囲）
    Private Function fnc仕入明細_get() As Boolean
        ' BETWEEN includes both bounds; the ORDER BY keeps all rows of one JAN together, sorted by
        ' store, date, slip and line.
        Dim strSQL As String = "SELECT * FROM SIIREMEI WHERE KAISYA = @KAISYA" &
            " AND S_DATE BETWEEN @S_DATE_F AND @S_DATE_T AND TENPO BETWEEN @TENPO_F AND @TENPO_T AND JAN BETWEEN @JAN_F AND @JAN_T" &
            " ORDER BY JAN, TENPO, S_DATE, DENP, GYO"

        ' A new table on each call means rows from an earlier search never remain when the new one
        ' finds nothing.
        gDBTableM = New DataTable
        ' This uses the shared connection as it is and does not open it here.
        Using cmd As New Npgsql.NpgsqlCommand(strSQL, gobjCommDB.mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", gintIni会社)
            cmd.Parameters.AddWithValue("S_DATE_F", gPara基本(1).lngFrom)
            cmd.Parameters.AddWithValue("S_DATE_T", gPara基本(1).lngTo)
            cmd.Parameters.AddWithValue("TENPO_F", gPara基本(3).lngFrom)
            cmd.Parameters.AddWithValue("TENPO_T", gPara基本(3).lngTo)
            cmd.Parameters.AddWithValue("JAN_F", gPara基本(5).lngFrom)
            cmd.Parameters.AddWithValue("JAN_T", gPara基本(5).lngTo)
            Using adp As New Npgsql.NpgsqlDataAdapter(cmd)
                adp.Fill(gDBTableM)
            End Using
        End Using
        Return gDBTableM.Rows.Count > 0
    End Function

    'プレビュー画面
    Private Sub subプレビュー処理(ByVal rptOut As RptMT0313_Out)
        Dim frmPreview As New Form
        Dim vwrOut As New DataDynamics.ActiveReports.Viewer

        vwrOut.Dock = DockStyle.Fill
        vwrOut.Document = rptOut.Document
        frmPreview.Text = gstrPGMID & " プレビュー"
        frmPreview.Size = New Size(1000, 600)
        frmPreview.Controls.Add(vwrOut)
        ' ShowDialog blocks until the preview closes, and a form shown this way is not disposed on
        ' close, hence the explicit Dispose.
        frmPreview.ShowDialog(Me)
        frmPreview.Dispose()
    End Sub

    Private Sub btn終了_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn終了.Click
        Me.Close()
    End Sub

End Class
