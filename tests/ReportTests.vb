' 帳票（RptMT0313_Out）: 埋込みレイアウトから、主画面の開いた main の中で作成・実行する
Public Class ReportTests
    Implements IDisposable

    Private Const JAN緑茶 As Long = 4901234567894
    ''' <summary>
    ''' This JAN has no SYOHN row, so its product fields come out blank.
    ''' </summary>
    Private Const JAN不明 As Long = 4999999999999

    Public Sub New()
        subDB_Clear()
        subSQL("INSERT INTO TENPO VALUES (1, 1, '本店'), (1, 2, '駅前店')")
        subSQL("INSERT INTO SIIRE VALUES (1, 10, '山田商事')")
        subSQL("INSERT INTO BUMON VALUES (1, 5, '飲料')")
        subSQL("INSERT INTO MAKER VALUES (1, 7, '日本茶園')")
        subSQL("INSERT INTO SYOHN VALUES (1, 0, @p0, '緑茶', 5, 7)", JAN緑茶)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(gstrSettingsRun)
    End Sub

    Private Sub subSlip_Insert(ByVal lngJAN As Long, ByVal intDENP As Integer, ByVal intKUBN As Integer)
        ' Each slip is store 1, processing date 20261205, slip date 20261204 and supplier 10; the
        ' amounts agree, since 12 × 80.5 = 966 and 12 × 120 = 1440.
        subSQL("INSERT INTO SIIREMEI VALUES (1, 1, 20261205, 20261204, @p0, @p1, 1, @p2, 10, 3, 42, 12, 80.5, 966, 120, 1440)", intKUBN, intDENP, lngJAN)
    End Sub

    ' 主画面を開いた main の中で帳票を実行し、文書の行を返す
    Private Function fncReport_Run(ParamArray strSettings() As String) As List(Of String())
        Dim objDocument As DataDynamics.ActiveReports.Document = Nothing
        subSettings_Write(strSettings)
        fncMain_Run(Sub(frm)
                        subReport_Prepare(20261201, 20261231)
                        Dim rptOut As New RptMT0313_Out
                        rptOut.Run()
                        objDocument = rptOut.Document
                    End Sub)
        ' vbTab(0) gives the tab as a Char for Split, so each line becomes an array of cells.
        Return objDocument.Lines.Select(Function(l) l.Split(vbTab(0))).ToList()
    End Function

    <Fact>
    Public Sub Run_PrintsHeaderProductGroupAndSlipLines()
        ' The codes 1, 2, 3, 11 and 12 are expected to print as 仕入, 返品, 値引, 現金仕入 and 現金返品, and 99
        ' as blank, as checked below.
        Dim intKUBN() As Integer = {1, 2, 3, 11, 12, 99}
        For intI As Integer = 0 To intKUBN.Length - 1
            subSlip_Insert(JAN緑茶, intI + 1, intKUBN(intI))
        Next

        Dim lstLines = fncReport_Run()

        ' Joining the cells with "|" lets Contains check that cells are adjacent and whole.
        Dim strHeader = String.Join("|", lstLines(0))
        Assert.Contains("|仕入明細（商品別）|", strHeader)
        Assert.Contains("|処理日付|2026/12/01|～|2026/12/31|", strHeader)
        Assert.Contains("|店舗|1|～|1|", strHeader)
        Assert.Contains("|ＪＡＮ|0|～|9999999999999|", strHeader)
        Assert.Contains("|店舗|店舗名|処理日付|伝票日付|区分|伝票番号|行|仕入先|仕入先名|個数|下代単価|下代金額|", strHeader)
        Assert.Equal({"■", "4901234567894", "緑茶", "部門", "5", "飲料", "メーカー", "7", "日本茶園"}, lstLines(1))
        Assert.Equal({"1", "本店", "2026/12/05", "2026/12/04", "仕入", "1", "1", "10", "山田商事", "12", "80.50", "966", "120", "1,440", "42"}, lstLines(2))
        Assert.Equal({"仕入", "返品", "値引", "現金仕入", "現金返品", ""}, lstLines.Skip(2).Take(6).Select(Function(l) l(4)))
        Assert.Equal(10, lstLines.Count)
    End Sub

    <Theory>
    <InlineData("0", 0)>
    <InlineData("1", 1)>
    Public Sub Run_CostAndMixColumnsFollowSettings(ByVal str下代表示 As String, ByVal intCYOUAI As Integer)
        ' This SNAME row's value decides whether the 調合位置 column, showing 3, appears.
        subSQL("INSERT INTO SNAME VALUES (1, 999, 28, @p0)", intCYOUAI)
        subSlip_Insert(JAN緑茶, 1, 1)

        Dim lstLines = fncReport_Run("Xml下代表示", str下代表示)

        ' And, not AndAlso, is used; both header cells must be present for the cost columns to
        ' count as shown.
        Assert.Equal(str下代表示 = "1", lstLines(0).Contains("下代単価") And lstLines(0).Contains("下代金額"))
        Assert.Equal(intCYOUAI = 1, lstLines(0).Contains("調合位置"))
        Dim lstDetail As New List(Of String) From {"1", "本店", "2026/12/05", "2026/12/04", "仕入", "1", "1", "10", "山田商事"}
        If intCYOUAI = 1 Then lstDetail.Add("3")
        lstDetail.Add("12")
        If str下代表示 = "1" Then lstDetail.AddRange({"80.50", "966"})
        lstDetail.AddRange({"120", "1,440", "42"})
        Assert.Equal(lstDetail, lstLines(2))
    End Sub

    <Fact>
    Public Sub Run_EachProductStartsGroup_UnknownAndZeroJanLeaveProductBlank()
        ' ORDER BY JAN puts 0 first, then 4901234567894, then 4999999999999, so the groups come
        ' out in that order.
        subSlip_Insert(0, 1, 1)
        subSlip_Insert(JAN緑茶, 2, 1)
        subSlip_Insert(JAN不明, 3, 1)

        Dim lstLines = fncReport_Run()

        Dim lstGroups = lstLines.Where(Function(l) l(0) = "■").ToList()
        Assert.Equal(3, lstGroups.Count)
        Assert.Equal({"■", "0", "", "部門", "", "", "メーカー", "", ""}, lstGroups(0))
        Assert.Equal("緑茶", lstGroups(1)(2))
        Assert.Equal({"■", "4999999999999", "", "部門", "", "", "メーカー", "", ""}, lstGroups(2))
    End Sub
End Class
