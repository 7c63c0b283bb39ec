Imports System.IO

' 開始処理（main）: 設定読込、ＤＢ接続、その他名称の読込、主画面、終了時の設定書込
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts from empty tables.
    ''' </summary>
    Public Sub New()
        subDB_Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the settings file written beside the executable so the next test cannot read it.
        ' File.Delete does not throw when the file is already gone, as it is after the test that
        ' deletes it itself.
        File.Delete(gstrSettingsRun)
    End Sub

    <Fact>
    Public Sub Main_OpensFormReadsSnameAndSavesOperator()
        ' These SNAME rows are the data that main is expected to read into gintIniCYOUAI and
        ' gintSyohnTenpoLock, as the asserts below check.
        subSQL("INSERT INTO SNAME VALUES (1, 999, 28, 1), (1, 999, 40, 1)")
        ' The operator is given as "42" so the assert can show that main writes it back at exit as
        ' "00042".
        subSettings_Write("Xml担当者", "42", "Xml担当Level", "3")
        Dim cnnMain As Npgsql.NpgsqlConnection = Nothing
        Dim frmMain As Form = Nothing

        ' The callback runs on main's thread while the main form is open. It keeps the connection
        ' and the form for the checks after main returns, then clicks the exit button so main can
        ' end.
        Dim objResult = fncMain_Run(Sub(frm)
                                        cnnMain = gobjCommDB.mcnnMate
                                        frmMain = frm
                                        CType(frm.Controls("btn終了"), Button).PerformClick()
                                    End Sub)

        Assert.True(objResult.FormOpened)
        Assert.Contains("MT0313", objResult.FormText)
        Assert.Empty(objResult.Messages)
        Assert.Equal(1, gintIniCYOUAI)
        Assert.Equal(1, gintSyohnTenpoLock)
        Assert.Equal("00042", fncSettings_get("Xml担当者"))
        Assert.Equal("3", fncSettings_get("Xml担当Level"))
        ' main must close its connection on the way out.
        Assert.Equal(ConnectionState.Closed, cnnMain.State)
        ' 主画面は閉じた後に破棄される（終了時のファイナライザ例外を防ぐ）
        Assert.True(frmMain.IsDisposed)
    End Sub

    <Fact>
    Public Sub Main_WithoutSettingsFile_EndsBeforeForm()
        ' Deletes the settings file so main fails at its first step and no form opens.
        File.Delete(gstrSettingsRun)

        Dim objResult = fncMain_Run()

        Assert.False(objResult.FormOpened)
        Assert.Equal({"プログラム開始できませんでした。強制終了いたします。"}, objResult.Messages)
    End Sub

    <Fact>
    Public Sub Main_WrongPassword_EndsBeforeForm()
        ' Only the password is wrong, so the settings load but the database connection fails.
        subSettings_Write("Xmlオラクル", "Host=127.0.0.1;Port=5432;Database=mt0313;Username=mt0313;Password=wrong")

        Dim objResult = fncMain_Run()

        Assert.False(objResult.FormOpened)
        Assert.Equal({"データベースに接続できませんでした。強制終了いたします。"}, objResult.Messages)
    End Sub
End Class
