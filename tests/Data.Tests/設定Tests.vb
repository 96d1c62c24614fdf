''' <summary>
''' Settings objects are round-tripped through XML files here, and the database is taken through
''' setup and upgrade. The first two tests save an object with Save, load the file into a fresh
''' instance with Load, and compare the fields read back. A third loads a missing settings file to
''' check the default SQLite path, then points the shared UserSetting at a new file and checks the
''' system settings after initialisation. The last test uses スキーマ and 実行 to check DBUpdate.Update on
''' a current database and on one rewritten to an older shape.
''' </summary>
Public Class 設定Tests
    Inherits データ試験

    <Fact>
    Public Sub 利用者設定を保存して読むと列挙とフォントと色と数値が戻る()
        ' The values span enums, a bold italic font with a fractional size, an ARGB colour, a
        ' decimal, an integer and strings, so each kind must survive the save and load.
        Dim s As New UserSetting With {.WindowState = FormWindowState.Maximized, .NC2IO_Parity = IO.Ports.Parity.Odd,
            .印刷_杭一覧_色ライン項目 = UserSettingPileListColorLineColumn.杭番, .グラフ_パラメータ = UserSetting.グラフパラメータt.深度,
            .印刷_杭一覧_フォント_タイトル = New Font(FontFamily.GenericSerif, 12.5F, FontStyle.Bold Or FontStyle.Italic),
            .印刷_杭一覧_色ライン色 = Color.FromArgb(255, 10, 20, 30), .読込_除外深度_終了 = 2.75D, .深度間隔 = 45, .CF読込先 = "/media/cf", .SQLite_Datasource = Path.Combine(作業, "x.db")}
        Dim fn As String = Path.Combine(作業, "UserSetting.xml")

        Assert.True(s.Save(fn))

        Dim r As New UserSetting
        Assert.True(r.Load(fn))
        Assert.Equal({CObj(FormWindowState.Maximized), IO.Ports.Parity.Odd, UserSettingPileListColorLineColumn.杭番, UserSetting.グラフパラメータt.深度},
                     {CObj(r.WindowState), r.NC2IO_Parity, r.印刷_杭一覧_色ライン項目, r.グラフ_パラメータ})
        ' The fonts are compared as their FontSerializer strings, and the next line checks the
        ' combined style flags on their own.
        Assert.Equal(FontSerializer.FontToString(s.印刷_杭一覧_フォント_タイトル), FontSerializer.FontToString(r.印刷_杭一覧_フォント_タイトル))
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, r.印刷_杭一覧_フォント_タイトル.Style)
        Assert.Equal({s.印刷_杭一覧_色ライン色.ToArgb(), 45}, {r.印刷_杭一覧_色ライン色.ToArgb(), r.深度間隔})
        ' The decimal is compared as text, so 2.75D must come back and print as "2.75".
        Assert.Equal({"/media/cf", s.SQLite_Datasource, "2.75"}, {r.CF読込先, r.SQLite_Datasource, r.読込_除外深度_終了.ToString()})
    End Sub

    ''' <summary>
    ''' Its only field is a public String array defaulting to A and B. The test saves three other
    ''' items, so a load that ignored the array could not pass.
    ''' </summary>
    Private Class 文字列配列設定
        Inherits XmlFile
        Public 号棟() As String = {"A", "B"}
        Public Sub New()
            MyBase.New("Test", "Test.xml", "")
        End Sub
    End Class

    <Fact>
    Public Sub 文字列配列の項目も保存して読むと戻る()
        Dim fn As String = Path.Combine(作業, "Test.xml")
        Assert.True(New 文字列配列設定 With {.号棟 = {"1", "2", "3"}}.Save(fn))
        Dim r As New 文字列配列設定
        Assert.True(r.Load(fn))
        Assert.Equal({"1", "2", "3"}, r.号棟)
    End Sub

    <Fact>
    Public Sub DBが無ければテンプレートから作り既定の場所はDBSetting_xmlに従う()
        Dim us As New UserSetting
        ' Loading a file that does not exist still returns True and leaves the default Datasource
        ' in place.
        Assert.True(us.Load(Path.Combine(作業, "none.xml")))
        Assert.Equal(Path.Combine(AppFolder.GetFBAllUsersDir(), "EM2013DB.db"), us.SQLite_Datasource)

        Dim db As String = Path.Combine(作業, "first.db")
        ' The instance from UserSetting.GetObject is changed here, not the local us.
        UserSetting.GetObject().SQLite_Datasource = db
        Dim ok As Boolean
        Assert.Empty(表示(Sub() ok = VirtualDatabaseServer.GetObject().InitializeInternal()))
        Assert.True(ok)
        Assert.True(dm.LoadSysSetting())
        Assert.Equal({"1.4.0.0", "2013"}, {dm.SysSetting.DBVersion, dm.SysSetting.DBType})
    End Sub

    ''' <summary>
    ''' Each table comes back as "name:sql", sorted by name and joined by line feeds, so two schemas
    ''' compare as one string. SQLite's own sqlite_sequence table is left out.
    ''' </summary>
    Private Function スキーマ() As String
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        vds.Open()
        Dim dr As IDBSelectData = vds.Select("select name || ':' || sql as s from sqlite_master where type = 'table' and name <> 'sqlite_sequence' order by name")
        Dim l As New List(Of String)
        While dr.Read()
            l.Add(dr.GetString(0, ""))
        End While
        dr.Close()
        vds.Close()
        Return String.Join(vbLf, l)
    End Function

    ''' <summary>
    ''' All statements run in order on one open connection. The inserts in the list depend on the
    ''' drops and creates that come before them.
    ''' </summary>
    Private Sub 実行(ByVal sqls As IEnumerable(Of String))
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        vds.Open()
        For Each sql As String In sqls
            vds.Exec(sql)
        Next
        vds.Close()
    End Sub

    <Fact>
    Public Sub DB更新は1_4のDBを変えず古いDBを1_4にして使えるようにする()
        Dim 新 As String = スキーマ()
        ' Run on a database that is already 1.4, Update must leave every table definition exactly
        ' as it was.
        Assert.True(DBUpdate.Update(""))
        Assert.Equal(新, スキーマ())

        ' v1.1 より前の形: 後の版で足した列と表を除き、RECIPE を持つ
        Dim old As New List(Of String) From {"drop table MULTILAYERDATA", "drop table CLASSSETTING", "drop table MODEL",
            "create table RECIPE (ID INTEGER, PILEID INTEGER, SM_WEIGHT REAL, SM_CAPACITY REAL, W_WEIGHT REAL, W_CAPACITY REAL, SUM_WEIGHT REAL, SUM_CAPACITY REAL, SUM_SPECIFIC REAL)",
            "alter table FIELD drop column MODELID", "update SYSTEMSETTING set TVALUE = '1.0.0.0' where TKEY = 'DBVersion'"}
        old.AddRange({"CLASS_NUMBER", "WING_NUMBER_TOP", "TARGET_FLOW", "BOTTOM_TORQUE"}.Select(Function(c) "alter table PILE drop column " & c))
        old.AddRange({"SEC_TIME", "SEC_DEPTH", "SEC_SPEED"}.Select(Function(c) "alter table EXECUTIONRESULT drop column " & c))
        ' There are 42 suffixes times 3 names, giving 126 drops, from SEC_DEPTH21 to SEC_WING62.
        For i As Integer = 21 To 62
            old.AddRange({"SEC_DEPTH", "SEC_FLOW", "SEC_WING"}.Select(Function(c) "alter table SECTIONDATA drop column " & c & i))
        Next
        ' There are 27 suffixes times 8 names, giving 216 drops on CLASSDATA.
        For i As Integer = 27 To 53
            old.AddRange({"RANGE_DEPTH", "RANGE_FLOW", "FLOW", "RANGE_WING", "WING", "PENETRATION_RATE", "FLOW_FLAG", "WING_FLAG"}.Select(Function(c) "alter table CLASSDATA drop column " & c & i))
        Next
        old.Add("insert into FIELD(FIELDNO, FIELDNAME) values ('9', '旧現場')")
        old.Add("insert into PILE(FIELDID, RIDGE, PILENO, REVISION, TORQUE) values (1, 'A', '1', 100, 20.5)")
        old.Add("insert into EXECUTIONRESULT(PILEID, ERDATE, ERTIME, DIVTIME, DEPTH) values (1, '2009/01/01', '08:00:00', '00:00:00', 3.5)")
        実行(old)
        dm.LoadSysSetting()
        ' This confirms the version row was lowered before the upgrade runs.
        Assert.Equal("1.0.0.0", dm.SysSetting.DBVersion)

        Assert.True(DBUpdate.Update(""))

        dm.LoadSysSetting()
        Assert.Equal("1.4.0.0", dm.SysSetting.DBVersion)
        Dim p As Pile = dm.LoadPiles(現場を読む("9")).Single()
        ' TORQUE 20.5 reads back as 管理トルク. BOTTOM_TORQUE was dropped earlier, so after the upgrade
        ' 着底トルク is 0.
        Assert.Equal({20.5D, 0D}, {p.管理トルク, p.着底トルク})
        Assert.Equal(3.5D, dm.LoadExecutionResults(p).Single().深度)
        ' After the upgrade, a new field "10" is stored and read back to show the database also
        ' takes writes.
        Dim sde As StoreDataEntry = 現場("10", "1")
        Assert.True(dm.StoreToDatabase(sde))
        同じ杭(sde.PilesAndResults(0), dm.LoadPiles(現場を読む("10")).Single())
    End Sub
End Class
