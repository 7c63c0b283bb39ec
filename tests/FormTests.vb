' 主画面（mFrmMT0313）: 検索ボックスの入力、表示ボタンでの検索と帳票のプレビュー
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The two JANs sort with 緑茶 before 紅茶, which fixes the group order expected in the first test.
    ''' </summary>
    Private Const JAN緑茶 As Long = 4901234567894
    Private Const JAN紅茶 As Long = 4901234567900

    ''' <summary>
    ''' Of the six slips, only the first three match the first test's filter (company 1, stores 1 to
    ''' 2, December 2026); slip 4 is dated in November, slip 5 is at store 3 and slip 6 belongs to
    ''' company 2.
    ''' </summary>
    Public Sub New()
        subDB_Clear()
        subSettings_Write()
        subSQL("INSERT INTO TENPO VALUES (1, 1, '本店'), (1, 2, '駅前店'), (1, 3, '港店')")
        subSQL("INSERT INTO SIIRE VALUES (1, 10, '山田商事'), (1, 20, '川上物産')")
        subSQL("INSERT INTO SYOHN VALUES (1, 0, @p0, '緑茶', 5, 7), (1, 0, @p1, '紅茶', 5, 7)", JAN緑茶, JAN紅茶)
        '会社・店舗・処理日付・伝票・JAN・仕入先
        Dim objRows(,) As Object = {{1, 2, 20261205, 1, JAN紅茶, 20}, {1, 1, 20261210, 2, JAN緑茶, 10}, {1, 2, 20261203, 3, JAN緑茶, 20},
                                    {1, 1, 20261130, 4, JAN緑茶, 10}, {1, 3, 20261205, 5, JAN紅茶, 10}, {2, 1, 20261205, 6, JAN緑茶, 10}}
        For intI As Integer = 0 To objRows.GetUpperBound(0)
            ' The processing date is bound twice, so the fourth column gets the same value as the
            ' third.
            subSQL("INSERT INTO SIIREMEI VALUES (@p0, @p1, @p2, @p2, 1, @p3, 1, @p4, @p5, 0, 1, 1, 1, 1, 1, 1)",
                   objRows(intI, 0), objRows(intI, 1), objRows(intI, 2), objRows(intI, 3), objRows(intI, 4), objRows(intI, 5))
        Next
    End Sub

    ''' <summary>
    ''' Each test writes its own settings file, so it is deleted after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(gstrSettingsRun)
    End Sub

    ' ボックスに値を入れて表示ボタンを押す
    Private Function fnc表示_Run(ByVal strValues() As String, Optional ByRef strFocus As String = Nothing) As MainResult
        ' The box order matches strValues indices 0 to 5, i.e. the From/To pairs for date, store
        ' and JAN.
        Dim strBoxes() As String = {"txtS_DATEFrom", "txtS_DATETo", "txtTENPOFrom", "txtTENPOTo", "txtJANFrom", "txtJANTo"}
        Dim strActive As String = Nothing
        Dim objResult = fncMain_Run(Sub(frm)
                                        For intI As Integer = 0 To 5
                                            frm.Controls(strBoxes(intI)).Text = strValues(intI)
                                        Next
                                        CType(frm.Controls("btn表示"), Button).PerformClick()
                                        ' ActiveControl is read inside the callback while the form
                                        ' is still open, to capture the focus that validation set.
                                        strActive = frm.ActiveControl?.Name
                                    End Sub)
        strFocus = strActive
        Return objResult
    End Function

    <Fact>
    Public Sub Display_ReadsRowsInRangeInOrderAndShowsReport()
        Dim objResult = fnc表示_Run({"20261201", "20261231", "1", "2", "0", "9999999999999"})

        Assert.Empty(objResult.Messages)
        ' The ORDER BY on JAN, then store, puts 緑茶 at store 1 (1210) before 緑茶 at store 2 (1203),
        ' and 紅茶 last.
        Assert.Equal({"緑茶 1 20261210", "緑茶 2 20261203", "紅茶 2 20261205"},
                     gDBTableM.Rows.Cast(Of DataRow).Select(Function(r) If(CLng(r("JAN")) = JAN緑茶, "緑茶", "紅茶") & " " & r("TENPO") & " " & r("S_DATE")))
        Dim strLines() As String = Split(objResult.Previews.Single(), vbCrLf)
        Assert.Contains("処理日付" & vbTab & "2026/12/01" & vbTab & "～" & vbTab & "2026/12/31", strLines(0))
        Assert.StartsWith("■" & vbTab & JAN緑茶 & vbTab & "緑茶", strLines(1))
        Assert.StartsWith("1" & vbTab & "本店" & vbTab & "2026/12/10", strLines(2))
        ' strLines(3) is the store 2 緑茶 slip: slip number 3, supplier 20, named 川上物産.
        Assert.Contains("駅前店" & vbTab & "2026/12/03" & vbTab & "2026/12/03" & vbTab & "仕入" & vbTab & "3" & vbTab & "1" & vbTab & "20" & vbTab & "川上物産", strLines(3))
        ' The second product's heading sits at index 5, after the first product's heading, its two
        ' slip lines and one further line.
        Assert.StartsWith("■" & vbTab & JAN紅茶 & vbTab & "紅茶", strLines(5))
    End Sub

    ''' <summary>
    ''' Index 0 set to 20270101 exceeds To 20261231 and fails the range check; an empty store To box
    ''' and a JAN of "A" fail TryParse, and focus goes to the failing box.
    ''' </summary>
    <Theory>
    <InlineData(0, "20270101", "処理日付の範囲が正しくありません。", "txtS_DATEFrom")>
    <InlineData(3, "", "店舗を数値で入力してください。", "txtTENPOTo")>
    <InlineData(4, "A", "ＪＡＮを数値で入力してください。", "txtJANFrom")>
    Public Sub Display_BadBox_MessageFocusAndNoSearch(ByVal intBox As Integer, ByVal strValue As String, ByVal strMessage As String, ByVal strFocus As String)
        Dim strValues() As String = {"20261201", "20261231", "1", "2", "0", "9999999999999"}
        strValues(intBox) = strValue
        Dim strActive As String = Nothing

        Dim objResult = fnc表示_Run(strValues, strActive)

        Assert.Equal({strMessage}, objResult.Messages)
        Assert.Equal(strFocus, strActive)
        Assert.Equal(0, gDBTableM.Rows.Count)
        Assert.Empty(objResult.Previews)
    End Sub

    <Fact>
    Public Sub Display_NoRows_MessageAndNoReport()
        ' No seeded slip falls in 2027, so the search returns no rows.
        Dim objResult = fnc表示_Run({"20270101", "20270131", "1", "2", "0", "9999999999999"})

        Assert.Equal({"該当データがありません。"}, objResult.Messages)
        Assert.Empty(objResult.Previews)
    End Sub
End Class
