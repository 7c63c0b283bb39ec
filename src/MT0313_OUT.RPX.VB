Public Class RptMT0313_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private mintI As Integer = 0
    Private i As Integer = 1
    Private mintGyo As Integer
    Private mintDataMax As Integer
    Private mintDitailMax As Integer = gDBTableM.Rows.Count
    Private mintMaxPage As Integer
    Private mintPage As Integer
    Private mbln1LinePrint As Boolean
    Private mintSeq As Integer
    Private mintTenpo As Integer
    Private mintInitFlag As Integer

    Private mdecSUM_D_KOSU As Decimal
    Private mdecSUM_D_DKEIN As Decimal
    Private mdecSUM_D_UKEIN As Decimal
    Private mdecSUM_T_KOSU As Decimal
    Private mdecSUM_T_DKEIN As Decimal
    Private mdecSUM_T_UKEIN As Decimal
    Private Row_M As DataRow

    Private objKeyValueT(7) As Object

    Dim Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GrpHJAN As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GrpFJAN As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private txtHead As DataDynamics.ActiveReports.TextBox
    Private lblDATE As DataDynamics.ActiveReports.Label
    Private Label1 As DataDynamics.ActiveReports.Label
    Private Label3 As DataDynamics.ActiveReports.Label
    Private Label4 As DataDynamics.ActiveReports.Label
    Private txtPGMID As DataDynamics.ActiveReports.TextBox
    Private txtVer As DataDynamics.ActiveReports.TextBox
    Private txtSEQ As DataDynamics.ActiveReports.TextBox
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtTotalPage As DataDynamics.ActiveReports.TextBox
    Private Label6 As DataDynamics.ActiveReports.Label
    Private lbl1 As DataDynamics.ActiveReports.Label
    Private lbl2 As DataDynamics.ActiveReports.Label
    Private lbl3 As DataDynamics.ActiveReports.Label
    Private lbl4 As DataDynamics.ActiveReports.Label
    Private lbl5 As DataDynamics.ActiveReports.Label
    Private lbl6 As DataDynamics.ActiveReports.Label
    Private lbl1Kara As DataDynamics.ActiveReports.Label
    Private lbl2Kara As DataDynamics.ActiveReports.Label
    Private lbl4Kara As DataDynamics.ActiveReports.Label
    Private lbl3Kara As DataDynamics.ActiveReports.Label
    Private lbl1From As DataDynamics.ActiveReports.Label
    Private lbl1To As DataDynamics.ActiveReports.Label
    Private lbl2From As DataDynamics.ActiveReports.Label
    Private lbl2To As DataDynamics.ActiveReports.Label
    Private lbl3From As DataDynamics.ActiveReports.Label
    Private lbl4From As DataDynamics.ActiveReports.Label
    Private lbl3To As DataDynamics.ActiveReports.Label
    Private lbl4To As DataDynamics.ActiveReports.Label
    Private lbl5Kara As DataDynamics.ActiveReports.Label
    Private lbl6Kara As DataDynamics.ActiveReports.Label
    Private lbl5From As DataDynamics.ActiveReports.Label
    Private lbl6From As DataDynamics.ActiveReports.Label
    Private lbl5To As DataDynamics.ActiveReports.Label
    Private lbl6To As DataDynamics.ActiveReports.Label
    Private lbl7 As DataDynamics.ActiveReports.Label
    Private lbl8 As DataDynamics.ActiveReports.Label
    Private lbl7Kara As DataDynamics.ActiveReports.Label
    Private lbl8Kara As DataDynamics.ActiveReports.Label
    Private lbl7From As DataDynamics.ActiveReports.Label
    Private lbl8From As DataDynamics.ActiveReports.Label
    Private lbl7To As DataDynamics.ActiveReports.Label
    Private lbl8To As DataDynamics.ActiveReports.Label
    Private lbl9 As DataDynamics.ActiveReports.Label
    Private lbl10 As DataDynamics.ActiveReports.Label
    Private lbl9Kara As DataDynamics.ActiveReports.Label
    Private lbl9From As DataDynamics.ActiveReports.Label
    Private lbl10From As DataDynamics.ActiveReports.Label
    Private lbl9To As DataDynamics.ActiveReports.Label
    Private lbl10To As DataDynamics.ActiveReports.Label
    Private lbl10Kara As DataDynamics.ActiveReports.Label
    Private lbl12 As DataDynamics.ActiveReports.Label
    Private lbl11 As DataDynamics.ActiveReports.Label
    Private Line1 As DataDynamics.ActiveReports.Line
    Private LineHead As DataDynamics.ActiveReports.Line
    Private lblH01 As DataDynamics.ActiveReports.Label
    Private lblH02 As DataDynamics.ActiveReports.Label
    Private lblH03 As DataDynamics.ActiveReports.Label
    Private lblH04 As DataDynamics.ActiveReports.Label
    Private lblH05 As DataDynamics.ActiveReports.Label
    Private lblH06 As DataDynamics.ActiveReports.Label
    Private lblH11 As DataDynamics.ActiveReports.Label
    Private lblH14 As DataDynamics.ActiveReports.Label
    Private lblH16 As DataDynamics.ActiveReports.Label
    Private lblH17 As DataDynamics.ActiveReports.Label
    Private lblH18 As DataDynamics.ActiveReports.Label
    Private lblH20 As DataDynamics.ActiveReports.Label
    Private lblh26 As DataDynamics.ActiveReports.Label
    Private lblH25 As DataDynamics.ActiveReports.Label
    Private lblH24 As DataDynamics.ActiveReports.Label
    Private lblh23 As DataDynamics.ActiveReports.Label
    Private lblh22 As DataDynamics.ActiveReports.Label
    Private lblH19 As DataDynamics.ActiveReports.Label
    Private lblH12 As DataDynamics.ActiveReports.Label
    Private lblH21 As DataDynamics.ActiveReports.Label
    Private lblH15 As DataDynamics.ActiveReports.Label
    Private lblH13 As DataDynamics.ActiveReports.Label
    Private lblJAN As DataDynamics.ActiveReports.Label
    Private lblSyohnNM As DataDynamics.ActiveReports.Label
    Private lblBUMON As DataDynamics.ActiveReports.Label
    Private lblBUMONNM As DataDynamics.ActiveReports.Label
    Private lblMAKER As DataDynamics.ActiveReports.Label
    Private lblMAKERNM As DataDynamics.ActiveReports.Label
    Private Label As DataDynamics.ActiveReports.Label
    Private Label2 As DataDynamics.ActiveReports.Label
    Private Label12 As DataDynamics.ActiveReports.Label
    Private lblTENPO As DataDynamics.ActiveReports.Label
    Private lblSDATE As DataDynamics.ActiveReports.Label
    Private lblDENP As DataDynamics.ActiveReports.Label
    Private lblGYO As DataDynamics.ActiveReports.Label
    Private lblSIIRE As DataDynamics.ActiveReports.Label
    Private lblCYOUAI As DataDynamics.ActiveReports.Label
    Private lblUKEI As DataDynamics.ActiveReports.Label
    Private lblUKIN As DataDynamics.ActiveReports.Label
    Private lblDKEI As DataDynamics.ActiveReports.Label
    Private lblDKIN As DataDynamics.ActiveReports.Label
    Private lblKOSU As DataDynamics.ActiveReports.Label
    Private lblSIIRENM As DataDynamics.ActiveReports.Label
    Private lblTENPONM As DataDynamics.ActiveReports.Label
    Private lblTANTO As DataDynamics.ActiveReports.Label
    Private lblDDATE As DataDynamics.ActiveReports.Label
    Private lblKUBN As DataDynamics.ActiveReports.Label
    Private Line As DataDynamics.ActiveReports.Line

    Private Sub RptMT0313_Out_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize

        If gintIniCYOUAI = 1 Then
            '調合位置の表示
            lblH20.Visible = True
            lblCYOUAI.Visible = True
        End If


        If gintIniTotalPage = 1 Then
            'トータルページ数の表示
            Label6.Left = 9.66
            txtTotalPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
            txtPage.Visible = False
            Label5.Visible = False
        End If

        ''===========================[ 005 ]========================
        '1.検索条件
        Call sub検索条件設定処理()
        ''===========================[ 005 ]========================

        '2.見出し
        Call subヘッダー項目設定処理()
        If gintIni下代表示 = 0 Then
            '下代の非表示'
            lblh22.Visible = False
            lblh23.Visible = False
            lblDKIN.Visible = False
            lblDKEI.Visible = False
        End If

        Me.Fields.Add("PGMID") '01.プログラムＩＤ（共通）
        Me.Fields.Add("VER") '02.バージョン（共通）
        Me.Fields.Add("SEQ") '03.SEQ（共通）
        Me.Fields.Add("DATE") '05.出力指示日付(GrpHName)
        Me.Fields.Add("TITLE") '04.出力指示名

        Me.Fields.Add("JAN")
        Me.Fields.Add("SYOHNNM")
        Me.Fields.Add("BUMON")
        Me.Fields.Add("BUMONNM")
        Me.Fields.Add("MAKER")
        Me.Fields.Add("MAKERNM")

        '05.店舗
        Me.Fields.Add("TENPO")
        '04.店名
        Me.Fields.Add("TENPONM")
        Me.Fields.Add("KUBN")
        Me.Fields.Add("S_DATE")
        Me.Fields.Add("DDATE")

        Me.Fields.Add("DENP")
        Me.Fields.Add("GYO")
        Me.Fields.Add("SIIRE")
        Me.Fields.Add("SIIRENM")
        Me.Fields.Add("CYOUAI")
        Me.Fields.Add("TANTO")
        Me.Fields.Add("KOSU")
        Me.Fields.Add("DKIN")
        Me.Fields.Add("DKEI")
        Me.Fields.Add("UKIN")
        Me.Fields.Add("UKEI")

        i = 0
        mintPage = 0
        mintGyo = 0
        mbln1LinePrint = True

        Me.Fields("PGMID").Value = gstrPGMID
        Me.Fields("VER").Value = gstrVER
        Me.Fields("SEQ").Value = Format(gobjCommDB.mintPrintSEQ_999, "#######0")
        Me.Fields("DATE").Value = Format(Now, "印字日時 : yyyy年MM月dd日 HH:mm:ss")
        Me.Fields("TITLE").Value = gHeaderTitle

        'プログレスバーセット
        gcntFP.mcntFPintPbar(0) = mintDitailMax
    End Sub

    Private Sub RptMT0313_Out_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData

        If mintI > mintDitailMax - 1 Then
            eArgs.EOF = True
            Exit Sub
        End If

        Row_M = gDBTableM.Rows(mintI)

        Fields("JAN").Value = Format(Row_M.Item("JAN"), "#0")
        Fields("SYOHNNM").Value = ""
        Fields("BUMON").Value = ""
        Fields("BUMONNM").Value = ""
        Fields("MAKER").Value = ""
        Fields("MAKERNM").Value = ""
        Call SubSYOHN_Get(Row_M)
        Fields("TENPO").Value = Format(Row_M.Item("TENPO"), "####0")
        Fields("TENPONM").Value = FncTENPO_NM(Row_M.Item("TENPO"))
        Fields("S_DATE").Value = Format(Row_M.Item("S_DATE"), "0000/00/00")
        Fields("DDATE").Value = Format(Row_M.Item("DDATE"), "0000/00/00")
        Fields("KUBN").Value = FncKUBN_NM(Row_M)
        Fields("DENP").Value = Format(Row_M.Item("DENP"), "#0")

        Fields("GYO").Value = Format(Row_M.Item("GYO"), "#0")
        Fields("SIIRE").Value = Format(Row_M.Item("SIIRE"), "#0")
        Fields("SIIRENM").Value = FncSIIRE_NM(Row_M.Item("SIIRE"))
        Fields("CYOUAI").Value = Format(Row_M.Item("CYOUAI"), "#0")

        Fields("TANTO").Value = Format(Row_M.Item("TANTO"), "#0")
        Fields("KOSU").Value = Format(Row_M.Item("KOSU"), "###,##0")
        Fields("DKIN").Value = Format(Row_M.Item("DKINN"), "###,##0.00")
        Fields("DKEI").Value = Format(Row_M.Item("DKEIN"), "###,##0")
        Fields("UKIN").Value = Format(Row_M.Item("UKINN"), "###,##0")
        Fields("UKEI").Value = Format(Row_M.Item("UKEIN"), "###,##0")

        mintI = mintI + 1

        'プログレスバー表示
        gcntFP.mcntFPintPbar(1) = mintI
        gcntFP.cntsubFP_Disp(6)

        eArgs.EOF = False
    End Sub

    Private Sub SubSYOHN_Get(ByVal Row_M As DataRow)
        If FncSYOHN_Get(Row_M) = True Then
            Fields("SYOHNNM").Value = gstrSyohnNM
            Fields("BUMON").Value = Format(gintBumon, "#")
            Fields("MAKER").Value = Format(gintMaker, "#")
            Fields("BUMONNM").Value = gstrBumonNM
            Fields("MAKERNM").Value = gstrMakerNM
        End If
    End Sub


    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        Detail.AddBookmark("(商品:" & Format(CLng(lblJAN.Text), "#0") & ")" & "\" & _
        "(店舗:" & Format(CInt(lblTENPO.Text), "#0") & ")" & lblTENPONM.Text & "\" & _
        "(区分:" & lblKUBN.Text & ")" & "\" & _
        "(処理日付:" & lblSDATE.Text & ")" & "\" & _
        "(伝票番号:" & Format(CInt(lblDENP.Text), "#0") & ")" & "\" & _
        "(行番号:" & Format(CInt(lblGYO.Text), "#0") & ")")

        If i Mod 2 = 0 Then
            Detail.BackColor = Color.WhiteSmoke
        Else
            Detail.BackColor = Color.White
        End If
        i = i + 1
    End Sub

    Private Sub subヘッダー項目設定処理()
        Dim intI As Integer = 1

        lblH01.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm1
        lblH02.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm2
        lblH03.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm3
        lblH04.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm4
        lblH05.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm5
        lblH06.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm6
        lblH11.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm7
        lblH12.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm8
        lblH13.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm9
        lblH14.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm10
        lblH15.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm11
        lblH16.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm12
        lblH17.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm13
        lblH18.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm14
        lblH19.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm15
        lblH20.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm16
        lblH21.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm17
        lblh22.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm18
        lblh23.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm19
        lblH24.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm20
        lblH25.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm21
        lblh26.Text = gudt帳票ヘッダー項目Data(intI).mstrHeaderNm22

    End Sub

    Private Sub sub検索条件設定処理()
        '項目内容表示設定処理
        Dim intI As Integer = 1

        Do
            Select Case gudt項目Data(intI).mintIndex

                Case 1
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl1Kara.Visible = True
                            lbl1To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl1To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl1To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl1To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl1.Visible = True
                        lbl1From.Visible = True
                        lbl1.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl1From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")

                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl1From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl1From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 3
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl2Kara.Visible = True
                            lbl2To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl2To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl2To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl2To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl2.Visible = True
                        lbl2From.Visible = True
                        lbl2.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl2From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl2From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl2From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 5
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl3Kara.Visible = True
                            lbl3To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl3To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl3To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl3To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl3.Visible = True
                        lbl3From.Visible = True
                        lbl3.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl3From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl3From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl3From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 7
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl4Kara.Visible = True
                            lbl4To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl4To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl4To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl4To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl4.Visible = True
                        lbl4From.Visible = True
                        lbl4.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl4From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl4From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl4From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 9
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl5Kara.Visible = True
                            lbl5To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl5To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl5To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl5To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl5.Visible = True
                        lbl5From.Visible = True
                        lbl5.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl5From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl5From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl5From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 11
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl6Kara.Visible = True
                            lbl6To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl6To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl6To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl6To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl6.Visible = True
                        lbl6From.Visible = True
                        lbl6.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl6From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl6From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl6From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 13
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl7Kara.Visible = True
                            lbl7To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl7To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl7To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl7To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl7.Visible = True
                        lbl7From.Visible = True
                        lbl7.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl7From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl7From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl7From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 15
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl8Kara.Visible = True
                            lbl8To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl8To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl8To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl8To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl8.Visible = True
                        lbl8From.Visible = True
                        lbl8.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl8From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl8From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl8From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 17
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl9Kara.Visible = True
                            lbl9To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl9To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl9To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl9To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl9.Visible = True
                        lbl9From.Visible = True
                        lbl9.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl9From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl9From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl9From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If

                Case 19
                    If gudt項目Data(gudt項目Data(intI).mintKey).mintFlag = 1 Then
                        If gudt項目Data(gudt項目Data(intI).mintKey).mintToTxtFlag = 1 Then
                            lbl10Kara.Visible = True
                            lbl10To.Visible = True
                            If gudt項目Data(intI).mintKey = 1 Then
                                lbl10To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "0000/00/00")
                            ElseIf gudt項目Data(intI).mintKey = 2 Then
                                lbl10To.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngTo, "00:00")
                            Else
                                lbl10To.Text = gPara基本(gudt項目Data(intI).mintKey).lngTo
                            End If
                        End If

                        lbl10.Visible = True
                        lbl10From.Visible = True
                        lbl10.Text = Replace(gudt項目Data(gudt項目Data(intI).mintKey).mstrName, "*", " ")
                        If gudt項目Data(intI).mintKey = 1 Then
                            lbl10From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "0000/00/00")
                        ElseIf gudt項目Data(intI).mintKey = 2 Then
                            lbl10From.Text = Format(gPara基本(gudt項目Data(intI).mintKey).lngFrom, "00:00")
                        Else
                            lbl10From.Text = gPara基本(gudt項目Data(intI).mintKey).lngFrom
                        End If
                    End If
            End Select

            intI = intI + 1
        Loop Until intI > 30
    End Sub

    Private Sub GrpHJAN_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpHJAN.Format
        i = 0
    End Sub
#Region " ActiveReports Designer 生成コード (x86) "

    Public Sub New()
        MyBase.New()

        ' このコールはデザイナーで必要です。
        InitializeReport()

    End Sub

    Public Sub InitializeReport()
        LoadLayout(Me.GetType, "MT0313.RptMT0313_Out.rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GrpHJAN = CType(Me.Sections("GrpHJAN"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GrpFJAN = CType(Me.Sections("GrpFJAN"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtHead = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.lblDATE = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.Label)
        Me.Label1 = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.Label)
        Me.Label3 = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.Label)
        Me.Label4 = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.Label)
        Me.txtPGMID = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtVer = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtSEQ = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtPage = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtTotalPage = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Label5 = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.Label)
        Me.Label6 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.Label)
        Me.lbl1 = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.Label)
        Me.lbl2 = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.Label)
        Me.lbl3 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.Label)
        Me.lbl4 = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.Label)
        Me.lbl5 = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.Label)
        Me.lbl6 = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.Label)
        Me.lbl1Kara = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.Label)
        Me.lbl2Kara = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.Label)
        Me.lbl4Kara = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.Label)
        Me.lbl3Kara = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.Label)
        Me.lbl1From = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.Label)
        Me.lbl1To = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.Label)
        Me.lbl2From = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.Label)
        Me.lbl2To = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.Label)
        Me.lbl3From = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.Label)
        Me.lbl4From = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.Label)
        Me.lbl3To = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.Label)
        Me.lbl4To = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.Label)
        Me.lbl5Kara = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.Label)
        Me.lbl6Kara = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.Label)
        Me.lbl5From = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.Label)
        Me.lbl6From = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.Label)
        Me.lbl5To = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.Label)
        Me.lbl6To = CType(Me.PageHeader.Controls(35), DataDynamics.ActiveReports.Label)
        Me.lbl7 = CType(Me.PageHeader.Controls(36), DataDynamics.ActiveReports.Label)
        Me.lbl8 = CType(Me.PageHeader.Controls(37), DataDynamics.ActiveReports.Label)
        Me.lbl7Kara = CType(Me.PageHeader.Controls(38), DataDynamics.ActiveReports.Label)
        Me.lbl8Kara = CType(Me.PageHeader.Controls(39), DataDynamics.ActiveReports.Label)
        Me.lbl7From = CType(Me.PageHeader.Controls(40), DataDynamics.ActiveReports.Label)
        Me.lbl8From = CType(Me.PageHeader.Controls(41), DataDynamics.ActiveReports.Label)
        Me.lbl7To = CType(Me.PageHeader.Controls(42), DataDynamics.ActiveReports.Label)
        Me.lbl8To = CType(Me.PageHeader.Controls(43), DataDynamics.ActiveReports.Label)
        Me.lbl9 = CType(Me.PageHeader.Controls(44), DataDynamics.ActiveReports.Label)
        Me.lbl10 = CType(Me.PageHeader.Controls(45), DataDynamics.ActiveReports.Label)
        Me.lbl9Kara = CType(Me.PageHeader.Controls(46), DataDynamics.ActiveReports.Label)
        Me.lbl9From = CType(Me.PageHeader.Controls(47), DataDynamics.ActiveReports.Label)
        Me.lbl10From = CType(Me.PageHeader.Controls(48), DataDynamics.ActiveReports.Label)
        Me.lbl9To = CType(Me.PageHeader.Controls(49), DataDynamics.ActiveReports.Label)
        Me.lbl10To = CType(Me.PageHeader.Controls(50), DataDynamics.ActiveReports.Label)
        Me.lbl10Kara = CType(Me.PageHeader.Controls(51), DataDynamics.ActiveReports.Label)
        Me.lbl12 = CType(Me.PageHeader.Controls(52), DataDynamics.ActiveReports.Label)
        Me.lbl11 = CType(Me.PageHeader.Controls(53), DataDynamics.ActiveReports.Label)
        Me.Line1 = CType(Me.PageHeader.Controls(54), DataDynamics.ActiveReports.Line)
        Me.LineHead = CType(Me.PageHeader.Controls(55), DataDynamics.ActiveReports.Line)
        Me.lblH01 = CType(Me.PageHeader.Controls(56), DataDynamics.ActiveReports.Label)
        Me.lblH02 = CType(Me.PageHeader.Controls(57), DataDynamics.ActiveReports.Label)
        Me.lblH03 = CType(Me.PageHeader.Controls(58), DataDynamics.ActiveReports.Label)
        Me.lblH04 = CType(Me.PageHeader.Controls(59), DataDynamics.ActiveReports.Label)
        Me.lblH05 = CType(Me.PageHeader.Controls(60), DataDynamics.ActiveReports.Label)
        Me.lblH06 = CType(Me.PageHeader.Controls(61), DataDynamics.ActiveReports.Label)
        Me.lblH11 = CType(Me.PageHeader.Controls(62), DataDynamics.ActiveReports.Label)
        Me.lblH14 = CType(Me.PageHeader.Controls(63), DataDynamics.ActiveReports.Label)
        Me.lblH16 = CType(Me.PageHeader.Controls(64), DataDynamics.ActiveReports.Label)
        Me.lblH17 = CType(Me.PageHeader.Controls(65), DataDynamics.ActiveReports.Label)
        Me.lblH18 = CType(Me.PageHeader.Controls(66), DataDynamics.ActiveReports.Label)
        Me.lblH20 = CType(Me.PageHeader.Controls(67), DataDynamics.ActiveReports.Label)
        Me.lblh26 = CType(Me.PageHeader.Controls(68), DataDynamics.ActiveReports.Label)
        Me.lblH25 = CType(Me.PageHeader.Controls(69), DataDynamics.ActiveReports.Label)
        Me.lblH24 = CType(Me.PageHeader.Controls(70), DataDynamics.ActiveReports.Label)
        Me.lblh23 = CType(Me.PageHeader.Controls(71), DataDynamics.ActiveReports.Label)
        Me.lblh22 = CType(Me.PageHeader.Controls(72), DataDynamics.ActiveReports.Label)
        Me.lblH19 = CType(Me.PageHeader.Controls(73), DataDynamics.ActiveReports.Label)
        Me.lblH12 = CType(Me.PageHeader.Controls(74), DataDynamics.ActiveReports.Label)
        Me.lblH21 = CType(Me.PageHeader.Controls(75), DataDynamics.ActiveReports.Label)
        Me.lblH15 = CType(Me.PageHeader.Controls(76), DataDynamics.ActiveReports.Label)
        Me.lblH13 = CType(Me.PageHeader.Controls(77), DataDynamics.ActiveReports.Label)
        Me.lblJAN = CType(Me.GrpHJAN.Controls(0), DataDynamics.ActiveReports.Label)
        Me.lblSyohnNM = CType(Me.GrpHJAN.Controls(1), DataDynamics.ActiveReports.Label)
        Me.lblBUMON = CType(Me.GrpHJAN.Controls(2), DataDynamics.ActiveReports.Label)
        Me.lblBUMONNM = CType(Me.GrpHJAN.Controls(3), DataDynamics.ActiveReports.Label)
        Me.lblMAKER = CType(Me.GrpHJAN.Controls(4), DataDynamics.ActiveReports.Label)
        Me.lblMAKERNM = CType(Me.GrpHJAN.Controls(5), DataDynamics.ActiveReports.Label)
        Me.Label = CType(Me.GrpHJAN.Controls(6), DataDynamics.ActiveReports.Label)
        Me.Label2 = CType(Me.GrpHJAN.Controls(7), DataDynamics.ActiveReports.Label)
        Me.Label12 = CType(Me.GrpHJAN.Controls(8), DataDynamics.ActiveReports.Label)
        Me.lblTENPO = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.Label)
        Me.lblSDATE = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.Label)
        Me.lblDENP = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.Label)
        Me.lblGYO = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.Label)
        Me.lblSIIRE = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.Label)
        Me.lblCYOUAI = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Label)
        Me.lblUKEI = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Label)
        Me.lblUKIN = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Label)
        Me.lblDKEI = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Label)
        Me.lblDKIN = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Label)
        Me.lblKOSU = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Label)
        Me.lblSIIRENM = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.Label)
        Me.lblTENPONM = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Label)
        Me.lblTANTO = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Label)
        Me.lblDDATE = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.Label)
        Me.lblKUBN = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.Label)
        Me.Line = CType(Me.GrpFJAN.Controls(0), DataDynamics.ActiveReports.Line)
    End Sub

#End Region
End Class
