''' <summary>
''' Dset gathers lookup and formatting helpers that turn raw values into display text. One instance
''' method formats a numeric string with digit grouping. One shared method counts the files in a
''' company-specific attachment folder for a control number. Three shared lookups translate user
''' IDs, delivery codes and product category numbers into labels. The functions share no state and
''' need no call order, and every lookup is a plain Select Case in which the first matching Case
''' wins and unmatched input gets a fixed fallback value.
''' </summary>
Public Class Dset

#Region "共通"
    '-------------------------------------------------
    'セット戻り値 - 桁区切 ｶﾝﾏ  
    Public Function KANMA_SET(ByVal setdata As String) As Object
        ' CInt parses with the current culture and rounds halves to even, so "2.5" gives 2 and
        ' "1234567" gives "1,234,567"; negatives keep their sign ("-1234" gives "-1,234"); "0"
        ' gives an empty string because "#" prints no digit for zero; non-numeric text throws
        ' InvalidCastException and values beyond the Integer range throw OverflowException.
        Return Format(CInt(setdata), "#,#")
    End Function


#End Region

#Region "受発注系"
    '-------------------------------------------------
    '添付ファイル要求状態(INP6添付)
    Public Shared Function YJX_INP6_Attachments(ByVal ControlNumber As String, ByVal LoginUserCompany As String) As Object

        ' Three network roots, one per company code 0, 1 and 2; each ends with a backslash, so the
        ' control number is appended directly to form the folder path without adding a separator.
        Dim checkpath() As String = {"\\fileserver.example\YBMDB\OBTAVAN\YJX_D\INP6添付\", _
                                     "\\fileserver.example\YBMDB\YBMS\YJX_D\INP6添付\", _
                                     "\\fileserver.example\YBMDB\TELVOTOR\YJX_D\INP6添付\"}
        ' Starts at 0, so any company code other than "0", "1" or "2" (including an empty string)
        ' leaves the index at 0 and the first root is searched.
        Dim Noindex As Integer
        Select Case LoginUserCompany
            Case Is = "0"
                Noindex = 0
            Case Is = "1"
                Noindex = 1
            Case Is = "2"
                Noindex = 2
        End Select

        Dim Attachments_flies() As String
        Dim Thumbs_db() As String
        Dim All_Attachments As Integer = 0


        ' Checking existence first matters because Directory.GetFiles throws
        ' DirectoryNotFoundException for a missing folder; here a missing folder simply leaves the
        ' count at 0.
        If System.IO.Directory.Exists(checkpath(Noindex) & ControlNumber) = True Then
            ' GetFiles with a single pattern searches only the folder itself, so files inside
            ' subfolders of the control-number folder are not counted.
            Attachments_flies = System.IO.Directory.GetFiles(checkpath(Noindex) & ControlNumber, "*.*")
            ' Windows creates this thumbnail cache file in folders on its own, and it is not a
            ' user attachment.
            Thumbs_db = System.IO.Directory.GetFiles(checkpath(Noindex) & ControlNumber, "Thumbs.db")
            ' The "*.*" list already contains Thumbs.db when it exists, so subtracting the second
            ' list removes it: 4 files including Thumbs.db give 4 - 1 = 3, and 4 files without it
            ' give 4 - 0 = 4. Because the counter starts at 0, the addition amounts to an
            ' assignment.
            All_Attachments = All_Attachments + Attachments_flies.Length - Thumbs_db.Length
        End If


        Return All_Attachments
    End Function

#End Region

#Region "運行出荷系"
    '-------------------------------------------------
    'USER_ID <--> 事務所名 {USER_ID.事務所名セット}
    Public Shared Function PrintAddress_User(ByVal User_ID As String) As String
        Dim address As String = ""

        Select Case User_ID

            ' Cases are grouped by office label; since the first matching Case wins, an ID added
            ' twice would always take the earlier label.
            Case "01188"
                address = "東京支社"
            Case "01333"
                address = "東京支社"

            Case "01260"
                address = "東京支社"

            Case "01521"
                address = "東京支社"
            Case "01525"
                address = "東京支社"
            Case "01528"
                address = "東京支社"
            Case "01616"
                address = "東京支社"
            Case "01649"
                address = "東京支社"
            Case "01654"
                address = "東京支社"

            '（出荷元住所 共通）
            Case "09034"
                address = "東京支社"
            '(出荷元住所 共通)
            Case "01593"
                address = "東京支社"
            '(出荷元住所 共通)
            Case "01584"
                address = "東京支社"

                '（出荷元住所 共通）

            Case "01494"
                address = "国際部東京"
            Case "01108"
                address = "国際部東京"

            Case "01498"
                address = "国際部東京"

            Case "01518"
                address = "国際部東京"
            Case "01597"
                address = "国際部東京"
            Case "09018"
                address = "国際部東京"
            Case "01626"
                address = "国際部東京"
            Case "01524"
                address = "国際部東京"

            Case "01329"
                address = "東京支店"
            Case "01458"
                address = "東京支店"

            Case "01311"
                address = "東京支店"
            Case "01474"
                address = "東京支店"
            Case "01475"
                address = "東京支店"

            Case "01095"
                address = "東京支店"
            Case "09012"
                address = "東京支店"
            Case "09020"
                address = "東京支店"

            Case "01534"
                address = "東京支店"

            '（出荷元住所 共通）

            Case "01591"
                address = "東京支店"
            Case "01605"
                address = "東北営業所"
            Case "01648"
                address = "東北営業所"
                '（出荷元住所 共通）
            Case "01444"
                address = "国際部本社"
            Case "01510"
                address = "国際部本社"
            Case "01604"
                address = "国際部本社"
            Case "01607"
                address = "国際部本社"
            Case "01531"
                address = "国際部本社"
            Case "01449"
                address = "大阪支店"
            Case "01114"
                address = "大阪支店"
            Case "01470"
                address = "大阪支店"
            Case "01443"
                address = "大阪支店"
            Case "01388"
                address = "大阪支店"
            Case "08026"
                address = "大阪支店"
            Case "01526"
                address = "大阪支店"
            Case "20005"
                address = "大阪支店"
            Case "01551"
                address = "大阪支店"
            Case "01600"
                address = "大阪支店"
            Case "01036"
                address = "大阪支店"

            Case "01335"
                address = "名古屋営業所"
            Case "01617"
                address = "名古屋営業所"
            Case "01618"
                address = "名古屋営業所"
            Case "01619"
                address = "名古屋営業所"
            Case "01620"
                address = "名古屋営業所"
            Case "08029"
                address = "名古屋営業所"
            Case "01306"
                address = "名古屋営業所"
            Case "01137"
                address = "鹿児島出張所"
            Case "01190"
                address = "技術営業部"
            Case "01099"
                address = "Ｒ＆Ｓ部"

            Case "01452"
                address = "Ｒ＆Ｓ部"
            Case "01281"
                address = "Ｒ＆Ｓ部"

            Case "01532"
                address = "Ｒ＆Ｓ部"
            Case "01407"
                address = "ＧＳ部"
            Case "01541"
                address = "地熱部"
            Case "01153"
                address = "福岡営業所"

            Case "01556"
                address = "福岡営業所"
            Case "01625"
                address = "福岡営業所"
            Case "01265"
                address = "福岡営業所"
            Case "01171"
                address = "福岡営業所"

            Case "01233"
                address = "岸山事務所"
            ' This one ID deliberately yields an empty label, which differs from unknown IDs,
            ' which receive the head office label in Case Else.
            Case "00002"
                address = ""
            ' Any unlisted ID lands here, including IDs known to SignToAbroad: for example,
            ' "01644" has a signer name there but gets "本社事務所" here.
            Case Else
                address = "本社事務所"

        End Select

        Return address
    End Function

    '-------------------------------------------------
    'USER_ID <--> 担当者名{USER_ID.輸出先担当者名}
    Public Shared Function SignToAbroad(ByVal User_ID As String) As String
        Dim sign As String = ""

        Select Case User_ID

            ' All IDs here except "01644" appear under one of the two international department
            ' labels in PrintAddress_User. The reverse does not hold: "01531" gets an
            ' international label there but an empty name here, so the two tables must be edited
            ' together when staff change.
            Case "01494"
                sign = "Aki Moriyama"
            Case "01108"
                sign = "Kenji Oda"

            Case "01498"
                sign = "Hiroshi Tanabe"

            Case "01518"
                sign = "Shun Kawano"
            Case "01597"
                sign = "Sinta Ayu Rahma"
            Case "01444"
                sign = "Daiki Kawano"
            Case "01510"
                sign = "Emi Nishida"
            Case "01524"
                sign = "Jun Nishida"
            Case "01604"
                sign = "Weber Jonas"
            Case "01607"
                sign = "Naomi Kuroda"
            Case "09018"
                sign = "Sachiko Ueno"
            Case "01626"
                sign = "Yuta Hirano"
            Case "01644"
                sign = "Koji Mizuno"
            Case Else
                sign = ""

        End Select

        Return sign
    End Function

    '-------------------------------------------------
    '配送区分
    Public Shared Function HisouKubun(ByVal HaisouCode As String) As String
        Dim HaisouKubun As String
        ' Codes are matched as exact two-character strings, so lowercase or padded input such as
        ' "t1" or "T1 " reaches Case Else.
        Select Case HaisouCode
            Case Is = "QQ"
                HaisouKubun = "QQ: 送配方法未定"
            Case Is = "00"
                HaisouKubun = "00: (郵便)"
            Case Is = "R1"
                HaisouKubun = "R1: 来社･本社"
            Case Is = "R2"
                HaisouKubun = "R2: 来社･岸山工場"
            Case Is = "R3"
                HaisouKubun = "R3: 来社･東北営業所"
            Case Is = "R4"
                HaisouKubun = "R4: 来社･東京ｻｰﾋﾞｽｾﾝﾀｰ"
            Case Is = "T1"
                HaisouKubun = "T1: ﾄﾗｯｸ便･佐川急便"
            Case Is = "T2"
                HaisouKubun = "T2: ﾄﾗｯｸ便･昭和西濃"
            Case Is = "T3"
                HaisouKubun = "T3: ﾄﾗｯｸ便･ﾔﾏﾄ運輸"
            Case Is = "T4"
                HaisouKubun = "T4: ﾄﾗｯｸ便･佐川急便(東北より)"
            Case Is = "T5"
                HaisouKubun = "T5: ﾄﾗｯｸ便･昭和西濃(東北より)"
            Case Is = "T6"
                HaisouKubun = "T6: ﾄﾗｯｸ便･ﾔﾏﾄ運輸(東北より)"
            Case Is = "T7"
                HaisouKubun = "T7: ﾄﾗｯｸ便･(東北より)送り"
            Case Is = "C1"
                HaisouKubun = "C1: ﾁｬｰﾀｰ便･恵商運"
            Case Is = "C2"
                HaisouKubun = "C2: ﾁｬｰﾀｰ便･西鉄運輸"
            Case Is = "K1"
                HaisouKubun = "K1: 航空便･日通航空"
            Case Is = "K2"
                HaisouKubun = "K2: 航空便･佐川航空"
            Case Is = "E1"
                HaisouKubun = "E1: 東京より送り"
            Case Is = "E2"
                HaisouKubun = "E2: 東京ｻｰﾋﾞｽｾﾝﾀｰより送り"
            Case Is = "E3"
                HaisouKubun = "E3: ﾒｰｶｰ直送"
            Case Is = "I1"
                HaisouKubun = "I1: 海上運賃"
            Case Is = "I2"
                HaisouKubun = "I2: 航空運賃"
            Case Is = "I3"
                HaisouKubun = "I3: E.M.S.料金"
            Case Is = "I4"
                HaisouKubun = "I4: DHL料金"
            Case Is = "99"
                HaisouKubun = "99: 配達"
            ' Unknown delivery codes produce an empty string rather than an error, so callers
            ' cannot tell an unset code from an unrecognized one.
            Case Else
                HaisouKubun = ""

        End Select

        Return HaisouKubun
    End Function

    '-------------------------------------------------
    '商品区分
    Public Shared Function SyouhinKubun(ByVal KubunNo As Integer) As String
        Dim KubunName As String
        ' The labels fall into bands: 1 to 19 are machines, 20 to 39 are parts for the same
        ' machine families, 40 to 69 are tools, and 70 to 99 are other items and services, with 99
        ' as the undecided category.
        Select Case KubunNo
            ' Several parts codes mirror a machine code offset by 19, such as 1 and 20 or 12 and
            ' 31, but the offset does not hold everywhere: 16 has no parts counterpart and 17
            ' pairs with 36.
            Case Is = 1
                KubunName = "01《機  械》ﾎﾞｰﾘﾝｸﾞﾏｼｰﾝ(OBTAVAN･ﾄﾗｯｸﾏｳﾝﾄ･CG)"
            Case Is = 2
                KubunName = "02《機  械》基礎機械(SI･SS･CJG･KSD)"
            Case Is = 3
                KubunName = "03《機  械》ﾛｰﾀﾘｰﾊﾟｰｶｯｼｮﾝ(RP･LRP･ｸﾚｰﾝﾄﾞﾘﾙ･ｵﾀｽｹﾏﾝ)"
            Case Is = 4
                KubunName = "04《機  械》ﾎﾟﾝﾌﾟA(SG)"
            Case Is = 5
                KubunName = "05《機  械》ﾎﾟﾝﾌﾟB(JP･RJ･SJ)"
            Case Is = 6
                KubunName = "06《機  械》ﾋﾟｽﾄﾝﾎﾟﾝﾌﾟ(SP･GP･SPC)"
            Case Is = 7
                KubunName = "07《機  械》ﾌﾟﾗﾝﾄ(基礎用)(ﾊﾞｯﾁｬｰ･ﾐｷｼﾝｸﾞ･ﾓﾄﾞﾚｯｼﾞ)"
            Case Is = 8
                KubunName = "08《機  械》ｽﾊﾟｯﾄ台船(YK)"
            Case Is = 9
                KubunName = "09《機  械》ﾛｰﾀﾘｰﾊﾞｲﾌﾞﾛ(ECO)"
            Case Is = 10
                KubunName = "10《機  械》調査機(CRS･SST)"
            Case Is = 11
                KubunName = "11《機  械》宅盤改良機(GI･MSP)"
            Case Is = 12
                KubunName = "12《機  械》ﾌﾟﾗﾝﾄ(宅盤用)"
            Case Is = 16
                KubunName = "16《機  械》ﾔｸﾞﾗ･ﾍｯﾄﾞﾌﾟｰﾘ(ｻﾌﾞｽﾄﾗｸﾁｬｰ含む)"
            Case Is = 17
                KubunName = "17《機  械》噴流層(JTC･AES)"
            Case Is = 19
                KubunName = "19《機  械》その他(ｶｷ殻･金太郎･ﾐｷｻｰ･ｽｸﾘｰﾝ･PAL･SH-500･他)"
            Case Is = 20
                KubunName = "20《 ﾊﾟｰﾂ 》ﾎﾞｰﾘﾝｸﾞﾏｼﾝ用(OBTAVAN･YSO･YHR･YH･ﾄﾗｯｸﾏｳﾝﾄ･CG)"
            Case Is = 21
                KubunName = "21《 ﾊﾟｰﾂ 》基礎機械用(SI･SS･CJG･KSD･NYJ)"
            Case Is = 22
                KubunName = "22《 ﾊﾟｰﾂ 》ﾛｰﾀﾘｰﾊﾟｰｶｯｼｮﾝ用(RP･LRP･ｸﾚｰﾝﾄﾞﾘﾙ･ｵﾀｽｹﾏﾝ)"
            Case Is = 23
                KubunName = "23《 ﾊﾟｰﾂ 》ﾎﾟﾝﾌﾟA用(SG)"
            Case Is = 24
                KubunName = "24《 ﾊﾟｰﾂ 》ﾎﾟﾝﾌﾟB用(JP･RJ･SJ)"
            Case Is = 25
                KubunName = "25《 ﾊﾟｰﾂ 》ﾋﾟｽﾄﾝﾎﾟﾝﾌﾟ用(SP･GP･SPC)"
            Case Is = 26
                KubunName = "26《 ﾊﾟｰﾂ 》ﾌﾟﾗﾝﾄ用(基礎用)(ﾊﾞｯﾁｬｰ･ﾐｷｼﾝｸﾞ･ﾓﾄﾞﾚｯｼﾞ)"
            Case Is = 27
                KubunName = "27《 ﾊﾟｰﾂ 》ｽﾊﾟｯﾄ台船用(YK)"
            Case Is = 28
                KubunName = "28《 ﾊﾟｰﾂ 》ﾛｰﾀﾘｰﾊﾞｲﾌﾞﾛ用(ECO)"
            Case Is = 29
                KubunName = "29《 ﾊﾟｰﾂ 》調査機用(CRS･SST)"
            Case Is = 30
                KubunName = "30《 ﾊﾟｰﾂ 》宅盤改良機用(GI･MSP)"
            Case Is = 31
                KubunName = "31《 ﾊﾟｰﾂ 》ﾌﾟﾗﾝﾄ用(宅盤用)"
            Case Is = 36
                KubunName = "36《 ﾊﾟｰﾂ 》噴流層用(JTC･AES)"
            Case Is = 39
                KubunName = "39《 ﾊﾟｰﾂ 》その他(ｶｷ殻･金太郎･ﾐｷｻｰ･ｽｸﾘｰﾝ･PAL･他)"
            Case Is = 40
                KubunName = "40《 ﾂｰﾙｽ 》ﾛｯﾄﾞ全種"
            Case Is = 41
                KubunName = "41《 ﾂｰﾙｽ 》ｺｱﾁｭｰﾌﾞ全種(CTC･ST･ﾌﾟﾛﾛﾝｸﾞ･ｸﾗｳﾝｶｯﾌﾟﾘﾝｸﾞ含む)"
            Case Is = 42
                KubunName = "42《 ﾂｰﾙｽ 》ﾄﾞﾗｲｹｰｼﾝｸﾞ全種(ﾎﾞｰﾘﾝｸﾞ全般)"
            Case Is = 43
                KubunName = "43《 ﾂｰﾙｽ 》ｹｰｼﾝｸﾞA(社内製作品(推進工事･基礎工事･温泉含む))"
            Case Is = 44
                KubunName = "44《 ﾂｰﾙｽ 》ｹｰｼﾝｸﾞB(全外注品  (推進工事･基礎工事･温泉含む))"
            Case Is = 45
                KubunName = "45《 ﾂｰﾙｽ 》ｽｲﾍﾞﾙ全種(WS･WHS･HS)"
            Case Is = 46
                KubunName = "46《 ﾂｰﾙｽ 》ﾎﾙﾀﾞ全種(ﾎﾙﾀﾞ･ﾊﾞﾝﾄﾞ･ﾛｱﾘﾝｸﾞｱｲﾛﾝ)"
            Case Is = 47
                KubunName = "47《 ﾂｰﾙｽ 》MC全般(社内製作品(羽根ﾋﾞｯﾄ含む))"
            Case Is = 48
                KubunName = "48《 ﾂｰﾙｽ 》ﾄﾘｺﾝﾋﾞｯﾄA(ｾｷｻｸ･ﾃｨｸｽ･他)"
            Case Is = 49
                KubunName = "49《 ﾂｰﾙｽ 》ﾄﾘｺﾝﾋﾞｯﾄB(上海石油ﾋﾞｯﾄ)"
            Case Is = 50
                KubunName = "50《 ﾂｰﾙｽ 》ﾀﾞｲﾔﾋﾞｯﾄA(ｱｻﾋ･ﾉｰﾄﾝ･他)"
            Case Is = 51
                KubunName = "51《 ﾂｰﾙｽ 》ﾀﾞｲﾔﾋﾞｯﾄB(ﾌｫｰﾃﾞｨｱ製)"
            Case Is = 52
                KubunName = "52《 ﾂｰﾙｽ 》DTH(東空･ｱﾄﾗｽ･IR･他)"
            Case Is = 53
                KubunName = "53《 ﾂｰﾙｽ 》DTHﾋﾞｯﾄ(東空･ｱﾄﾗｽ･IR･ｽｰﾊﾟｰﾒｯｸｽ･ODEX)"
            Case Is = 54
                KubunName = "54《 ﾂｰﾙｽ 》ｱｲｼﾞｨｺｱﾊﾟｯｸ社製品全種(N66-50･NSR･ﾏｯﾄﾞﾁｭｰﾌﾞ･他)"
            Case Is = 55
                KubunName = "55《 ﾂｰﾙｽ 》RPﾋﾞｯﾄ(ﾘﾝｸﾞ･ｲﾝﾅｰ)"
            Case Is = 56
                KubunName = "56《 ﾂｰﾙｽ 》ｻﾝﾌﾟﾗｰ･ﾓﾝｹﾝ(ﾄﾝﾋﾞ･ﾉｯｷﾝｸﾞﾍｯﾄﾞ含む)"
            Case Is = 57
                KubunName = "57《 ﾂｰﾙｽ 》ﾛｰﾀﾘｰﾊﾟｰｶｯｼｮﾝﾂｰﾙｽ(ﾋﾞｯﾄを除く全て)"
            Case Is = 58
                KubunName = "58《 ﾂｰﾙｽ 》ｻﾌﾞ･ﾚｼﾞｭｰｻ(ｽﾀﾋﾞﾗｲｻﾞ･ｹﾘｰ含む)"
            Case Is = 59
                KubunName = "59《 ﾂｰﾙｽ 》ﾄﾞﾘﾙｶﾗｰA(AISI4145HM)"
            Case Is = 60
                KubunName = "60《 ﾂｰﾙｽ 》ﾄﾞﾘﾙｶﾗｰB(S45C)"
            Case Is = 61
                KubunName = "61《 ﾂｰﾙｽ 》ﾄﾞﾘﾙﾊﾟｲﾌﾟ(全外注品)"
            Case Is = 62
                KubunName = "62《 ﾂｰﾙｽ 》ﾂｰﾙｽ(特殊品)(CMC,JACSMAN,DJM,PLAD工法用)"
            Case Is = 63
                KubunName = "63《 ﾂｰﾙｽ 》ﾂｰﾙｽ(特注品)(ｴｱｰﾊﾝﾏ用ﾊﾝﾏｰｶﾊﾞｰ･ｶﾊﾞｰﾛｯﾄﾞ)"
            Case Is = 64
                KubunName = "64《 ﾂｰﾙｽ 》共栄試錐仕入ﾂｰﾙｽ"
            Case Is = 65
                KubunName = "65《 ﾂｰﾙｽ 》宅盤用ﾂｰﾙｽ(GI･MSP･CRS･SST用ﾛｯﾄﾞ･ﾋﾞｯﾄ･ｽｸﾘｭﾎﾟｲﾝﾄ)"
            Case Is = 68
                KubunName = "68《 ﾂｰﾙｽ 》海外輸入品(ﾊﾝﾏｰ･ﾊﾝﾏｰﾋﾞｯﾄ･ｽﾜｺ･ﾂｰﾙｽ他)"
            Case Is = 69
                KubunName = "69《 ﾂｰﾙｽ 》その他(その他ﾂｰﾙｽ)"
            Case Is = 70
                KubunName = "70《その他》検査(ﾌｨｰﾙﾄﾞ･社内含む)"
            Case Is = 71
                KubunName = "71《その他》修理A(ﾈｼﾞ切換(第三工場他))"
            Case Is = 72
                KubunName = "72《その他》修理B(出張修理(ﾜｲﾋﾞｰｴﾑ本体))"
            Case Is = 73
                KubunName = "73《その他》修理C(持込修理(ﾜｲﾋﾞｰｴﾑ本体))"
            Case Is = 74
                KubunName = "74《その他》修理D(外注修理(YBMｻｰﾋﾞｽを除く))"
            Case Is = 75
                KubunName = "75《その他》ﾚﾝﾀﾙ"
            Case Is = 76
                KubunName = "76《その他》ｽﾜｺ(ﾚﾝﾀﾙ含む)"
            Case Is = 77
                KubunName = "77《その他》工事･実験･研究･開発･改造"
            Case Is = 78
                KubunName = "78《その他》商品(ODA)"
            Case Is = 79
                KubunName = "79《その他》ODA1(機械･ﾎﾟﾝﾌﾟ)"
            Case Is = 80
                KubunName = "80《その他》ODA2(ﾂｰﾙｽ)"
            Case Is = 81
                KubunName = "81《その他》ODA3(部品)"
            Case Is = 82
                KubunName = "82《その他》泥剤"
            Case Is = 83
                KubunName = "83《その他》中古物件(ﾏｼﾝ･ﾎﾟﾝﾌﾟ･etc)"
            Case Is = 84
                KubunName = "84《その他》材料販売(鋼管･ｱﾝｶｰ体)"
            Case Is = 85
                KubunName = "85《その他》低額購入品(10万円未満の購入品(単品))"
            Case Is = 86
                KubunName = "86《その他》高額購入品(ﾎﾞｰﾘﾝｸﾞ用)(10万円以上の購入品 ｺﾝﾌﾟﾚｯｻ･ﾓｰﾀ等)"
            Case Is = 87
                KubunName = "87《その他》手数料･関税"
            Case Is = 88
                KubunName = "88《その他》取扱先クレーム分全般"
            Case Is = 89
                KubunName = "89《その他》指導・講習(資料・ﾃｷｽﾄ代含む(ﾜｰﾋﾞｰｴﾑ本体))"
            Case Is = 90
                KubunName = "90《その他》修理E(出張修理(ﾜｲﾋﾞｰｴﾑ本体))"
            Case Is = 91
                KubunName = "91《その他》修理F(持込修理(ﾜｲﾋﾞｰｴﾑ本体))"
            Case Is = 92
                KubunName = "92《その他》YBMｻｰﾋﾞｽ購入品(YBMｻｰﾋﾞｽから購入した部品)"
            Case Is = 93
                KubunName = "93《その他》指導・講習(資料・ﾃｷｽﾄ代含む(YBMｻｰﾋﾞｽ委託))"
            Case Is = 94
                KubunName = "94《その他》高額購入品(宅盤用)(10万円以上の購入品)"
            Case Is = 95
                KubunName = "95《その他》高額購入品(基礎用)(10万円以上の購入品)"
            Case Is = 99
                KubunName = "99《その他》◆区分未定◆(どの商品分類にも当てはまらない)"
            ' Numbers with no Case, namely 0, 13 to 15, 18, 32 to 35, 37, 38, 66, 67, 96 to 98,
            ' negatives and anything above 99, all return an empty string.
            Case Else
                KubunName = ""

        End Select

        Return KubunName
    End Function
#End Region

End Class
