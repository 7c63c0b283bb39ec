Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Xml
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' テスト共通: main の実行（画面・メッセージの自動操作）とテストＤＢ
Module TestHelper
    ''' <summary>
    ''' The shipped file comes from the test output folder. The run file is the one main reads, and
    ''' tests rewrite it.
    ''' </summary>
    Public ReadOnly gstrSettingsShipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "初期設定.xml")
    Public ReadOnly gstrSettingsRun As String = Path.Combine(Application.StartupPath, "初期設定.xml")
    ''' <summary>
    ''' Read once from the shipped file, so a wrong password written to the run file does not stop
    ''' subSQL from connecting.
    ''' </summary>
    Private ReadOnly mstrConnect As String = fncSettings_get("Xmlオラクル", gstrSettingsShipped)

    ' main の実行結果
    Public Class MainResult
        ''' <summary>
        ''' Message box texts, in the order the boxes appeared.
        ''' </summary>
        Public Messages As New List(Of String)
        Public FormOpened As Boolean
        Public FormText As String
        ''' <summary>
        ''' The Text of the viewer control in each report preview that was shown.
        ''' </summary>
        Public Previews As New List(Of String)
    End Class

    ' 出荷時の設定ファイルを実行ファイルの横に置く（項目の上書き可）
    Public Sub subSettings_Write(ParamArray strPairs() As String)
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(gstrSettingsShipped)
        ' Arguments alternate element name and value. For example, ("Xml担当者", "42") sets that
        ' child of the root to 42. Each name must already exist in the shipped file.
        For intI As Integer = 0 To strPairs.Length - 1 Step 2
            xmlDoc.DocumentElement(strPairs(intI)).InnerText = strPairs(intI + 1)
        Next
        xmlDoc.Save(gstrSettingsRun)
    End Sub

    Public Function fncSettings_get(ByVal strName As String, Optional ByVal strFile As String = Nothing) As String
        Dim xmlDoc As New XmlDocument
        ' With no file given, the run file is read.
        xmlDoc.Load(If(strFile, gstrSettingsRun))
        Return xmlDoc.DocumentElement(strName).InnerText
    End Function

    ' main を STA スレッドで実行し、開いた主画面で subWork を行ってから閉じる。
    ' メッセージボックスは文言を記録して閉じる。
    Public Function fncMain_Run(Optional ByVal subWork As Action(Of Form) = Nothing) As MainResult
        Dim objResult As New MainResult
        ' An exception in subWork occurs on main's thread. It is held here and rethrown on the
        ' test thread after Join.
        Dim exWork As Exception = Nothing
        Dim thdMain As New Thread(
            Sub()
                ' Idle fires many times while a form stays open. The set makes sure each form is
                ' handled only once.
                Dim hstSeen As New HashSet(Of Form)
                Dim subIdle As EventHandler =
                    Sub(sender, e)
                        ' The copy is needed because Close changes OpenForms during the loop.
                        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If Not hstSeen.Add(frmOpen) Then Continue For
                            If frmOpen.GetType().Name = "MessageBoxForm" Then
                                ' The box text is read through reflection from the private
                                ' msgbox_text field.
                                objResult.Messages.Add(CStr(frmOpen.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmOpen)))
                                frmOpen.Close()
                            ElseIf TypeOf frmOpen Is mFrmMT0313 Then
                                objResult.FormOpened = True
                                objResult.FormText = frmOpen.Text
                                Try
                                    If subWork IsNot Nothing Then subWork(frmOpen)
                                Catch ex As Exception
                                    exWork = ex
                                End Try
                                frmOpen.Close()
                            ElseIf frmOpen.Controls.Count > 0 AndAlso TypeOf frmOpen.Controls(0) Is DataDynamics.ActiveReports.Viewer Then
                                objResult.Previews.Add(frmOpen.Controls(0).Text)
                                frmOpen.Close()
                            End If
                        Next
                    End Sub
                ' モジュール変数を作り直す（main の終わりで Nothing になるため）
                GetType(ModMT0313_Main).TypeInitializer.Invoke(Nothing, Nothing)
                ' Attached before main so that message boxes shown before the main form are also
                ' handled. The Finally removes it even if main throws.
                AddHandler Application.Idle, subIdle
                Try
                    ModMT0313_Main.main()
                Finally
                    RemoveHandler Application.Idle, subIdle
                End Try
            End Sub)
        ' The WinForms UI needs an STA thread.
        thdMain.SetApartmentState(ApartmentState.STA)
        thdMain.Start()
        ' With the two-minute limit, a window nobody closes fails the test instead of hanging it.
        Assert.True(thdMain.Join(TimeSpan.FromMinutes(2)), "main が終了しません")
        If exWork IsNot Nothing Then Throw New Exception("主画面での操作に失敗", exWork)
        Return objResult
    End Function

    ' 帳票の前準備（名称表・項目・見出しは主画面が設定済み）: 処理日付・店舗・JAN の範囲、SIIREMEI の行
    Public Sub subReport_Prepare(ByVal lngFrom As Long, ByVal lngTo As Long)
        ' The rows are the processing date, store 1 to 1, and JAN 0 to 9999999999999. They go to
        ' the odd indices 1, 3 and 5; for example, intI = 2 writes gPara基本(5).
        Dim lngRange(,) As Long = {{lngFrom, lngTo}, {1, 1}, {0, 9999999999999}}
        For intI As Integer = 0 To 2
            gPara基本(intI * 2 + 1).lngFrom = lngRange(intI, 0)
            gPara基本(intI * 2 + 1).lngTo = lngRange(intI, 1)
        Next
        gDBTableM = New DataTable
        ' The fixed ORDER BY gives the report a stable row order.
        Using adp As New NpgsqlDataAdapter("SELECT * FROM SIIREMEI ORDER BY JAN, TENPO, S_DATE, DENP, GYO", gobjCommDB.mcnnMate)
            adp.Fill(gDBTableM)
        End Using
    End Sub

    ' テストＤＢへの SQL 実行（値はパラメータ @p0, @p1, ...）
    Public Sub subSQL(ByVal strSQL As String, ParamArray objValues() As Object)
        Using cnn As New NpgsqlConnection(mstrConnect)
            cnn.Open()
            Using cmd As New NpgsqlCommand(strSQL, cnn)
                For intI As Integer = 0 To objValues.Length - 1
                    ' Value i becomes parameter p{i}, so it matches @p{i} in the SQL by position.
                    cmd.Parameters.AddWithValue("p" & intI, objValues(intI))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' 全テーブルを空にする
    Public Sub subDB_Clear()
        ' One TRUNCATE statement empties all seven tables together.
        subSQL("TRUNCATE TENPO, SIIRE, BUMON, MAKER, SYOHN, SNAME, SIIREMEI")
    End Sub
End Module
