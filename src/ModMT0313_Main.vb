''' <summary>
''' Serves as the program's entry point and as the shared state for all its screens. It holds one
''' instance of each master-data access object and each sub-form, the settings read at startup,
''' cached lookup tables, report and radio-button layout structures, and output-mode colours. main
''' runs the startup sequence in order: it starts the common object and opens the database, hands
''' the single connection and log settings to every other object, copies the settings into module
''' fields, and reads two name-master values. It then shows mFrmMT0313 modally, and after it closes
''' writes three settings back and closes the connection. The lookup helpers read the cached
''' DataTables and the product object and place their results in module fields.
''' </summary>
Module ModMT0313_Main

    Public gstrName As String = "NNS_MATE"      '値１：製品名
    Public gstrVER As String = "Ver 1.00"       '値２：製品バージョン
    Public gstrPGMID As String = "MT0313"       '値３：プログラムＩＤ

    ''' <summary>
    ''' Single common database object whose connection, log path and Ms_Log value main copies into
    ''' every other object below, so all of them work over the same connection.
    ''' </summary>
    Public gobjCommDB As New clsCommDB.mclsCommDB()
    Public gobjTenpo As New clsTENPO.mclsTENPO()
    Public gobjDbnri As New clsDBNRI.mclsDBNRI()
    Public gobjBunri As New clsBUNRI.mclsBUNRI()
    Public gobjBumon As New clsBUMON.mclsBUMON()
    Public gobjSiire As New clsSIIRE.mclsSIIRE()
    Public gobjMaker As New clsMAKER.mclsMAKER()
    Public gobjClass As New clsCLASS.mclsCLASS()
    Public gobjSyohn As New clsSYOHN.mclsSYOHN()
    Public gobjTanto As New clsTANTO.mclsTANTO()
    Public gobjRegmf As New clsREGMF.mclsREGMF()
    Public gobjKmf As New clsKMF.mclsKMF()
    Public gobjSname As New clsSNAME.mclsSNAME()
    Public gobjSystm As New clsSYSTM.mclsSYSTM()
    Public gobjToknm As New clsTOKNM.mclsTOKNM()
    Public gobjBainm As New clsBAINM.mclsBAINM()
    Public gobjMixmt As New clsMIXMT.mclsMIXMT()
    ''' <summary>
    ''' These forms are created once when the module is first used and kept for the whole run; main
    ''' gives them the shared connection before the main form opens.
    ''' </summary>
    Public gobjPassWord As New cls共通.mFrmPassWord()
    Public gFrmMs_Get As New frmMASTER_GET.mfrmMASTER_GET()
    Public gFrmモニター明細 As New Frmモニター明細.mFrmモニター明細()
    Public gFrm集計合計 As New Frm集計合計.mFrm集計合計()
    Public gFrm集計明細 As New Frm集計明細.mFrm集計明細()
    Public gFrm特別集計 As New Frm特別集計.mFrm特別集計()

    ''' <summary>
    ''' The gintIni/gstrIni fields stay at their defaults (0, False or Nothing) until main copies
    ''' them from gobjCommDB.Xml初期設定 after the database opens.
    ''' </summary>
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    ''' <summary>
    ''' The read-side "Last" values are only loaded at startup, while gstrIniCSV_WRITE_PATHLast is
    ''' also written back to the settings object when the main form closes.
    ''' </summary>
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni下代表示 As Integer
    Public gintIniTotalPage As Integer
    ''' <summary>
    ''' Taken from name-master entry main 999, sub 28, and left at 0 when that entry cannot be read.
    ''' </summary>
    Public gintIniCYOUAI As Integer
    ''' <summary>
    ''' Taken from name-master entry main 999, sub 40, defaulting to 0, and also copied into
    ''' gobjSyohn.mintSyohnTenpoLock.
    ''' </summary>
    Public gintSyohnTenpoLock As Integer

    Public gstrAPL_PATH As String
    ''' <summary>
    ''' Database system date and time captured once by pfcGetSysdate in main, before the main form
    ''' opens.
    ''' </summary>
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintPrintType As Integer
    Public gHeaderTitle As String
    Public gintRbnFlag As Integer
    Public gstrPrinterNm As String
    Public gHandle As IntPtr

    ''' <summary>
    ''' Output of FncSYOHN_Get; these are only assigned when the product lookup succeeds, so after a
    ''' failed lookup they still hold the previous product's values.
    ''' </summary>
    Public gstrSyohnNM As String
    Public gintBumon As Integer
    Public gstrBumonNM As String
    Public gintMaker As Integer
    Public gstrMakerNM As String

    Public g日付管理 As New cls共通.mCls日付管理

    Public gDBTableM As DataTable = New DataTable
    Public gDBTableT As DataTable = New DataTable
    Public gcntFP As New cntFkeyPanel.cntFkeyPanel

    ''' <summary>
    ''' Foreground colour for each output mode (display, immediate print, PDF, CSV); each one has a
    ''' paler background partner below, e.g. display uses (40,255,40) on (190,255,190).
    ''' </summary>
    Public gcolF表示 As Color = Color.FromArgb(40, 255, 40)
    Public gcolF即印字 As Color = Color.FromArgb(255, 130, 0)
    Public gcolFＰＤＦ As Color = Color.FromArgb(255, 0, 130)
    Public gcolFＣＳＶ As Color = Color.FromArgb(0, 130, 255)

    Public gcolB表示 As Color = Color.FromArgb(190, 255, 190)
    Public gcolB即印字 As Color = Color.FromArgb(255, 255, 190)
    Public gcolBＰＤＦ As Color = Color.FromArgb(255, 190, 255)
    Public gcolBＣＳＶ As Color = Color.FromArgb(190, 255, 255)

    ''' <summary>
    ''' FncTENPO_NM, FncSIIRE_NM, FncBUMON_NM and FncMAKER_NM call Rows.Find on these tables, which
    ''' raises an exception unless a primary key is set on the table; with a key but no matching
    ''' row, Find returns Nothing.
    ''' </summary>
    Public gdtbTenpo As DataTable = New DataTable
    Public gdtbDbnri As DataTable = New DataTable
    Public gdtbBunri As DataTable = New DataTable
    Public gdtbBumon As DataTable = New DataTable
    Public gdtbSiire As DataTable = New DataTable
    Public gdtbMaker As DataTable = New DataTable
    Public gdtbClass As DataTable = New DataTable
    Public gdtbTanto As DataTable = New DataTable
    Public gdtbRegmf As DataTable = New DataTable
    Public gdtbSname As DataTable = New DataTable
    Public gdtbToknm As DataTable = New DataTable
    Public gdtbBainm As DataTable = New DataTable
    Public gdtbMixmt As DataTable = New DataTable

    ''' <summary>
    ''' VB array bounds are upper indexes, so (30) gives 31 elements, 0 to 30, and (60) gives 61;
    ''' the same holds for every array declared here.
    ''' </summary>
    Public gPara基本(30) As Frmモニター明細.mFrmモニター明細.基本項目
    Public gpara取得M(60) As Frmモニター明細.mFrmモニター明細.取得項目
    Public gpara取得T(60) As Frmモニター明細.mFrmモニター明細.取得項目

    Public gPara基本合計(20) As Frm集計合計.mFrm集計合計.基本項目
    Public gpara明細合計(30) As Frm集計合計.mFrm集計合計.明細項目
    Public gpara取得合計(50) As Frm集計合計.mFrm集計合計.取得項目
    Public gparaソート合計(5) As Frm集計合計.mFrm集計合計.ソート項目

    Public gPara基本明細(20) As Frm集計明細.mFrm集計明細.基本項目
    Public gpara明細明細(12) As Frm集計明細.mFrm集計明細.明細項目
    Public gpara取得明細(50) As Frm集計明細.mFrm集計明細.取得項目
    Public gparaソート明細(5) As Frm集計明細.mFrm集計明細.ソート項目

    ''' <summary>
    ''' Two elements, index 0 and 1.
    ''' </summary>
    Public gudt帳票ヘッダー項目Data(1) As 帳票ヘッダー項目
    ''' <summary>
    ''' Up to thirty header captions for one report, held in fixed numbered fields rather than an
    ''' array.
    ''' </summary>
    Public Structure 帳票ヘッダー項目
        Public mstrHeaderNm1 As String
        Public mstrHeaderNm2 As String
        Public mstrHeaderNm3 As String
        Public mstrHeaderNm4 As String
        Public mstrHeaderNm5 As String
        Public mstrHeaderNm6 As String
        Public mstrHeaderNm7 As String
        Public mstrHeaderNm8 As String
        Public mstrHeaderNm9 As String
        Public mstrHeaderNm10 As String
        Public mstrHeaderNm11 As String
        Public mstrHeaderNm12 As String
        Public mstrHeaderNm13 As String
        Public mstrHeaderNm14 As String
        Public mstrHeaderNm15 As String
        Public mstrHeaderNm16 As String
        Public mstrHeaderNm17 As String
        Public mstrHeaderNm18 As String
        Public mstrHeaderNm19 As String
        Public mstrHeaderNm20 As String
        Public mstrHeaderNm21 As String
        Public mstrHeaderNm22 As String
        Public mstrHeaderNm23 As String
        Public mstrHeaderNm24 As String
        Public mstrHeaderNm25 As String
        Public mstrHeaderNm26 As String
        Public mstrHeaderNm27 As String
        Public mstrHeaderNm28 As String
        Public mstrHeaderNm29 As String
        Public mstrHeaderNm30 As String
    End Structure

    ''' <summary>
    ''' Three elements, index 0 to 2, one per radio-button group.
    ''' </summary>
    Public gudtラジオボタン項目Data(2) As ラジオボタン項目
    ''' <summary>
    ''' Describes one group box with up to four radio buttons, each with its own ID, label and
    ''' caption, plus the group box's location and size.
    ''' </summary>
    Public Structure ラジオボタン項目
        Public mintFlag As Integer
        'グループボックス名
        Public mstrGbxNm As String
        '1.ラジオボタンＩＤ
        Public mintRbnFlag1 As Integer
        'ラベル１
        Public mstrSumNm1 As String
        'ラジオボタン名１
        Public mstrRbnNm1 As String
        '2.ラジオボタンＩＤ
        Public mintRbnFlag2 As Integer
        'ラベル２
        Public mstrSumNm2 As String
        'ラジオボタン名２
        Public mstrRbnNm2 As String
        '3.ラジオボタンＩＤ
        Public mintRbnFlag3 As Integer
        'ラベル３
        Public mstrSumNm3 As String
        'ラジオボタン名３
        Public mstrRbnNm3 As String
        '4.ラジオボタンＩＤ
        Public mintRbnFlag4 As Integer
        'ラベル４
        Public mstrSumNm4 As String
        'ラジオボタン名４
        Public mstrRbnNm4 As String

        Public mintLocationX As Integer
        Public mintLocationY As Integer
        Public mintSizeWidth As Integer
        Public mintSizeHeight As Integer
    End Structure

    ''' <summary>
    ''' Per-item screen settings with 51 slots, index 0 to 50.
    ''' </summary>
    Public gudt項目Data(50) As 項目
    Public Structure 項目
        Public mstrName As String              '項目名
        Public mintFlag As Integer               'フラグ
        Public mintKey As Integer               'キー
        Public mintPosX As Integer               '位置
        Public mintPosY As Integer               '位置
        Public mintIndex As Integer             'タブインデックス
        Public mintTabStop As Integer               'タブストップ
        Public mintHome As Integer                 'ホームポジション
        Public mintOrder As Integer                '順序
        Public mintNoteFlag As Integer            '注釈フラグ
        Public mstrNoteContents As String              '注釈内容
        Public mintToTxtFlag As Integer               'テキスト出力フラグ
        ''' <summary>
        ''' Default range for the item, as a From/To pair of Long values.
        ''' </summary>
        Public mlngInitFrom As Long               '初期値(From)
        Public mlngInitTo As Long            '初期値(To)
        Public mintNnsMaxByte As Integer      '文字列超過check
        Public mintCopyFlag As Integer      '複製クリア対象フラグ
        Public mstrMemo1 As String      '補足１
        Public mstrMemo2 As String      '補足２
    End Structure

    ''' <summary>
    ''' Looks up a store code in gdtbTenpo by primary key and returns the NM column; e.g. code 5
    ''' with no row gives "", and with a row gives that row's name.
    ''' </summary>
    Public Function FncTENPO_NM(ByVal intTenpo As Integer) As String
        Dim Ret As String = ""
        Dim tempKey(0) As Object
        Dim rowsResult As DataRow
        tempKey(0) = intTenpo
        ' Find takes a one-element key array because the table's primary key is matched column by
        ' column.
        rowsResult = gdtbTenpo.Rows.Find(tempKey)
        If rowsResult Is Nothing Then
        Else
            Ret = rowsResult("NM")
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Same lookup as FncTENPO_NM against gdtbSiire; an unknown supplier code returns an empty
    ''' string.
    ''' </summary>
    Public Function FncSIIRE_NM(ByVal intsiire As Integer) As String
        Dim Ret As String = ""
        Dim tempKey(0) As Object
        Dim rowsResult As DataRow
        tempKey(0) = intsiire
        rowsResult = gdtbSiire.Rows.Find(tempKey)
        If rowsResult Is Nothing Then
        Else
            Ret = rowsResult("NM")
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Same lookup against gdtbBumon; FncSYOHN_Get uses it to fill gstrBumonNM.
    ''' </summary>
    Public Function FncBUMON_NM(ByVal intBUMON As Integer) As String
        Dim Ret As String = ""
        Dim tempKey(0) As Object
        Dim rowsResult As DataRow
        tempKey(0) = intBUMON
        rowsResult = gdtbBumon.Rows.Find(tempKey)
        If rowsResult Is Nothing Then
        Else
            Ret = rowsResult("NM")
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Same lookup against gdtbMaker; FncSYOHN_Get uses it to fill gstrMakerNM.
    ''' </summary>
    Public Function FncMAKER_NM(ByVal intMAKER As Integer) As String
        Dim Ret As String = ""
        Dim tempKey(0) As Object
        Dim rowsResult As DataRow
        tempKey(0) = intMAKER
        rowsResult = gdtbMaker.Rows.Find(tempKey)
        If rowsResult Is Nothing Then
        Else
            Ret = rowsResult("NM")
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Loads the product named by the row's JAN and TENPO columns through gobjSyohn and fills the
    ''' gstrSyohnNM/gintBumon/gintMaker and the two name fields; returns False when JAN is 0 or when
    ''' fnc商品_get fails.
    ''' </summary>
    Public Function FncSYOHN_Get(ByVal ROW_M As DataRow) As Boolean
        Dim blnRtn As Boolean = True
        Dim lngJAN As Long
        Dim intTenpo As Integer
        lngJAN = ROW_M("JAN")
        intTenpo = ROW_M("TENPO")
        ' Resetting the request array to a single fresh element clears the key and result fields
        ' left by the previous call before the new key is set.
        ReDim gobjSyohn.mudtSYOHN(0)
        With gobjSyohn
            ' A JAN of 0 is treated as "no product" and returns False without calling fnc商品_get.
            If lngJAN = 0 Then
                blnRtn = False
            Else
                ' The company comes from the startup setting, but the store comes from the row,
                ' not from gintIni店舗.
                .mudtSYOHN(0).mintKAISYA = gintIni会社
                .mudtSYOHN(0).mintTENPO = intTenpo
                .mudtSYOHN(0).mlngCD = lngJAN
                If gobjSyohn.fnc商品_get = True Then
                    gstrSyohnNM = .mudtSYOHN(0).mstrNM
                    gintBumon = .mudtSYOHN(0).mintBUMON
                    gintMaker = .mudtSYOHN(0).mintMAKER

                    ' Names come from the cached tables, so a department or maker code missing
                    ' there gives an empty name while the function still returns True.
                    gstrBumonNM = FncBUMON_NM(gintBumon)
                    gstrMakerNM = FncMAKER_NM(gintMaker)

                Else
                    blnRtn = False
                End If
            End If
        End With
        Return blnRtn
    End Function

    ''' <summary>
    ''' Maps the row's KUBN code to its label: 1, 2, 3, 11 and 12 have labels, e.g. 11 gives 現金仕入
    ''' and 12 gives 現金返品, and every other value gives "".
    ''' </summary>
    Public Function FncKUBN_NM(ByVal ROW_M As DataRow) As String
        Dim Ret As String = ""
        Dim intKUBN As Integer

        intKUBN = ROW_M("KUBN")
        Select Case intKUBN
            Case 1
                Ret = "仕入"
            Case 2
                Ret = "返品"
            Case 3
                Ret = "値引"
            Case 11
                Ret = "現金仕入"
            Case 12
                Ret = "現金返品"
            Case Else
                Ret = ""
        End Select
        Return Ret
    End Function

    ''' <summary>
    ''' Windows Forms dialogs and COM components need a single-threaded apartment on the entry
    ''' thread.
    ''' </summary>
    <STAThread()>
    Sub main()
        ' The startup folder is handed to the common object before pfc共通開始 runs.
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' If start-up or the database connection fails, a message is shown and main returns before
        ' any form opens or any setting is written back.
        If Not gobjCommDB.pfc共通開始() Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            Exit Sub
        End If

        If Not gobjCommDB.pfcDBOpen() Then
            MsgBox("データベースに接続できませんでした。強制終了いたします。")
            Exit Sub
        End If
        ' Every master object gets the one connection opened above; none of them opens its own.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjDbnri.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate
        gobjToknm.mcnnMate = gobjCommDB.mcnnMate
        gobjBainm.mcnnMate = gobjCommDB.mcnnMate
        gobjMixmt.mcnnMate = gobjCommDB.mcnnMate

        ' The lookup form and the four sub-forms share the same connection under their own field
        ' names.
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate

        gFrmモニター明細.gcnnMate = gobjCommDB.mcnnMate
        gFrm集計合計.gcnnMate = gobjCommDB.mcnnMate
        gFrm集計明細.gcnnMate = gobjCommDB.mcnnMate
        gFrm特別集計.gcnnMate = gobjCommDB.mcnnMate

        ' Each master object's inner common object also receives the connection, so both levels
        ' use the same link.
        gobjTenpo.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjDbnri.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjToknm.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjBainm.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjMixmt.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate

        ' The log path and Ms_Log value are copied the same way, so all objects log with the main
        ' common object's settings.
        gobjTenpo.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjDbnri.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjBunri.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjBumon.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSiire.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjMaker.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjClass.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSyohn.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjTanto.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjRegmf.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjKmf.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSname.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSystm.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjToknm.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjBainm.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjMixmt.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path

        gFrmMs_Get.mobjCmn.mstrLOG_Path = gobjCommDB.mstrLOG_Path

        gobjTenpo.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjDbnri.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjBunri.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjBumon.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSiire.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjMaker.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjClass.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSyohn.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjTanto.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjRegmf.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjKmf.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSname.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSystm.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjToknm.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjBainm.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjMixmt.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log

        gFrmMs_Get.mobjCmn.mstrMs_Log = gobjCommDB.mstrMs_Log

        ' The start date and time are read from the database after the connection is open.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        ' Each setting is copied once here; screens read these module fields, not the settings
        ' object.
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示
        gintIniTotalPage = gobjCommDB.Xml初期設定.XmlTotalPage

        ' Starts at 0 and keeps it if the entry cannot be read; Convert.ToInt32 rounds a decimal
        ' to the nearest integer with ties to even, e.g. 2.5 gives 2 and 3.5 gives 4.
        gintIniCYOUAI = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 28
            If .fncその他名_get Then
                gintIniCYOUAI = System.Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If
        End With

        gintSyohnTenpoLock = 0
        ' The same mudtSNAME(0) slot is reused with only the sub key changed, so the value read
        ' for sub 28 is overwritten here.
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 40
            If .fncその他名_get Then
                gintSyohnTenpoLock = System.Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If
        End With
        gobjSyohn.mintSyohnTenpoLock = gintSyohnTenpoLock

        Dim frmForm As mFrmMT0313


        ' ShowDialog blocks until the main form closes, so everything after it runs as shutdown.
        frmForm = New mFrmMT0313()
        Call frmForm.ShowDialog()
        frmForm.Dispose()
        frmForm = Nothing

        ' The operator is written back as five zero-padded digits, e.g. 123 gives "00123"; the
        ' level uses format "0", so 12 stays "12". All three values are assigned before psb共通終了 is
        ' called.
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        ' The common end routine runs first, and only then is the shared connection closed.
        Call gobjCommDB.psb共通終了()
        'ログオフ用DBClose
        gobjCommDB.mcnnMate.Close()

        ' Clearing the references drops the module's hold on the shared objects and forms once the
        ' program is ending.
        gobjCommDB = Nothing

        gobjTenpo = Nothing
        gobjDbnri = Nothing
        gobjBunri = Nothing
        gobjBumon = Nothing
        gobjSiire = Nothing
        gobjMaker = Nothing
        gobjClass = Nothing
        gobjSyohn = Nothing
        gobjTanto = Nothing
        gobjRegmf = Nothing
        gobjKmf = Nothing
        gobjSname = Nothing
        gobjSystm = Nothing
        gobjToknm = Nothing
        gobjBainm = Nothing
        gobjMixmt = Nothing

        gFrmMs_Get = Nothing

        gFrmモニター明細 = Nothing
        gFrm集計合計 = Nothing
        gFrm集計明細 = Nothing
        gFrm特別集計 = Nothing

    End Sub

End Module
