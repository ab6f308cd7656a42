' The look-ups through the module's own functions, on master files written into a folder of the
' test's own, which is made the current folder as the stubs read from there.
Public Class LookupTests
    Implements IDisposable

    Private ReadOnly mstrOldDir As String = Environment.CurrentDirectory
    Private ReadOnly mstrDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(mstrDir)
        Environment.CurrentDirectory = mstrDir
        File.WriteAllText("TENPO.csv", "1,10,本店" & vbLf)
        File.WriteAllText("BUMON.csv", "1,5,食品部" & vbLf)
        File.WriteAllText("BUNRI.csv", "1,20,青果" & vbLf)
        File.WriteAllText("DBNRI.csv", "1,3,生鮮" & vbLf)
        File.WriteAllText("MSG.csv", "86,別のメッセージ" & vbLf & "87,該当なし" & vbLf)
        ModMT2107_Main.gintIni会社 = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = mstrOldDir
        Directory.Delete(mstrDir, True)
    End Sub

    <Fact>
    Public Sub EachLookupFindsItsName()
        Assert.Equal("本店", ModMT2107_Main.gFnc店舗名称取得(10))
        Assert.Equal("食品部", ModMT2107_Main.gFnc部門名称取得(5))
        Assert.Equal("青果", ModMT2107_Main.gFnc分類名称取得(20))
        Assert.Equal("生鮮", ModMT2107_Main.gFnc大分類名称取得(3))
    End Sub

    <Fact>
    Public Sub UnknownCodeGivesMessage87()
        Assert.Equal("該当なし", ModMT2107_Main.gFnc店舗名称取得(99))
    End Sub

    <Fact>
    Public Sub UnknownCodeWithoutMessage87GivesEmpty()
        File.WriteAllText("MSG.csv", "86,別のメッセージ" & vbLf)
        Assert.Equal("", ModMT2107_Main.gFnc店舗名称取得(99))
    End Sub
End Class
