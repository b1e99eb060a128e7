''' <summary>
''' Holds the program's shared working data as public module variables, so every form and routine
''' reads and writes the same single copy. There are three groups: scalar K_ fields for one record
''' per management number, parallel A_ arrays for questionnaire rows, and parallel H_ arrays for a
''' second set of rows. Nothing here reads a database or computes a value; other code fills these
''' variables and reads them back. Init_KASYO clears the scalar group before the next record is
''' loaded. ReDim_ANTEI and ReDim_HISAI give each array group one common upper bound, and one of
''' them must run before any element of its group is indexed.
''' </summary>
Module Mod_DB_Public

	'回数表の変数定義(管理番号単位)
	'道路所在地マスタ
	Public K_KIKAN_N As String 'CHAR(10) 機関名コード
	''' <summary>
	''' The CHAR(n) notes are not enforced. A .NET String accepts any length, and nothing in this
	''' module trims or pads values to those widths, so any truncation has to be done by the code
	''' that writes the value.
	''' </summary>
	Public K_KIKAN_N2 As String 'CHAR(40)
	''' <summary>
	''' The full management number and each split-out piece below are independent variables. Nothing
	''' in this module builds one from the others, so code that changes the full number must also
	''' update the pieces if both are read later, and the reverse holds too.
	''' </summary>
	Public K_KANRINO As String 'CHAR(14) 管理番号(1-14)
	Public K_KANRINO_1_2 As String 'CHAR(2) 管理番号(1-2)
	Public K_KANRINO_3 As String 'CHAR(2) 管理番号(3)
	Public K_KANRINO_4_10 As String 'CHAR(7) 管理番号(4-10)
	Public K_KANRINO_11 As String 'CHAR(1) 管理番号(11)
	''' <summary>
	''' Init_KASYO resets this piece to the text "0000", not to vbNullString. It is the only K_
	''' field whose cleared value is neither empty nor zero, so a test for an unset management
	''' number has to treat "0000" as blank here.
	''' </summary>
	Public K_KANRINO_12_15 As String 'CHAR(2) 管理番号(12-15)
	Public K_KANRINO_16 As String 'CHAR(1) 管理番号(16)
	Public K_KANRINO_17_24 As String 'CHAR(8) 管理番号(17-24)
	Public K_TENKENSY As String 'CHAR(10) 点検社?
	Public K_SYOZOKU As String 'CHAR(40) 点検所属
	Public K_ROSENMEI As String 'CHAR(50) 路線名
	Public K_KITEN1 As String 'CHAR(32) 起点１
	Public K_KITEN2 As String 'CHAR(32) 起点２
	Public K_SYUTEN1 As String 'CHAR(32) 終点１
	Public K_SYUTEN2 As String 'CHAR(32) 終点２
	''' <summary>
	''' Coded selections are held as Integer, and a cleared record reads 0 in each of them. A
	''' genuine code of 0 therefore looks the same as "not set" unless other fields are checked.
	''' </summary>
	Public K_UPDWNKBN As Integer '上下区分
	Public K_ENCYOU As Double '延長
	Public K_JIGYOKBN As Integer '事業区分
	Public K_ADDRESS As String 'CHAR(64) 住所
	Public K_ADDRESS1 As String 'CHAR(40) 道路位置－住所１
	Public K_ADDRESS2 As String 'CHAR(40) 道路位置－住所２
	Public K_ADDRESS3 As String 'CHAR(40) 道路位置－住所３
	Public K_ADDRESS4 As String 'CHAR(40) 道路位置－住所４
	Public K_ADDRESS5 As String 'CHAR(40) 道路位置－住所５
	Public K_ADDRESS6 As String 'CHAR(40) 道路位置－住所６
	Public K_ITIMEJRS As String 'CHAR(14) 位置ＪＲＳメッシュ
	''' <summary>
	''' Latitude is split into Integer degrees, Integer minutes and Double seconds. For example,
	''' 35°40'12.5" is held as 35, 40 and 12.5. Only the seconds part can carry a fraction, and the
	''' longitude fields below use the same three-part split.
	''' </summary>
	Public K_IDO1 As Integer '緯度－度
	Public K_IDO2 As Integer '緯度－分
	Public K_IDO3 As Double '緯度－秒
	Public K_KEIDO1 As Integer '経度－度
	Public K_KEIDO2 As Integer '経度－分
	Public K_KEIDO3 As Double '経度－秒
	Public K_SOKUTI As Integer '測地系
	Public K_KUKANSTI As Integer '区間始点距離標
	Public K_KISEI1 As Integer '規制区分その１
	Public K_KISEI2 As Integer '規制区分その２
	Public K_KOTURYO1 As Integer '交通量（台/24H）混入率１
	Public K_KOTURYO2 As Integer '交通量（台/24H）混入率２
	Public K_DIDKUKAN As Integer 'ＤＩＤ区間
	Public K_BUSROSEN As Integer '防災点検点検対象路線
	Public K_UKAIRO As Integer '迂回路
	Public K_HSIRIREK As Integer '非申請歴
	''' <summary>
	''' A single String holds what its note gives as five 78-character blocks. This module keeps it
	''' as one value and never splits it into those blocks.
	''' </summary>
	Public K_SYOUSAI As String 'CHAR(78)×5
	Public K_TAISYOUM As Integer '対象メモ
	''' <summary>
	''' The ten numbered items are separate fields, not an array, so a loop over them needs explicit
	''' code for each field. K_SEIRI1 to K_SEIRI10 below follow the same pattern, as String.
	''' </summary>
	Public K_KUMOKU1 As Integer '項目１
	Public K_KUMOKU2 As Integer '項目２
	Public K_KUMOKU3 As Integer '項目３
	Public K_KUMOKU4 As Integer '項目４
	Public K_KUMOKU5 As Integer '項目５
	Public K_KUMOKU6 As Integer '項目６
	Public K_KUMOKU7 As Integer '項目７
	Public K_KUMOKU8 As Integer '項目８
	Public K_KUMOKU9 As Integer '項目９
	Public K_KUMOKU10 As Integer '項目10
	Public K_SEIRI1 As String 'CHAR(32) 整理番号１
	Public K_SEIRI2 As String 'CHAR(32) 整理番号２
	Public K_SEIRI3 As String 'CHAR(32) 整理番号３
	Public K_SEIRI4 As String 'CHAR(32) 整理番号４
	Public K_SEIRI5 As String 'CHAR(32) 整理番号５
	Public K_SEIRI6 As String 'CHAR(32) 整理番号６
	Public K_SEIRI7 As String 'CHAR(32) 整理番号７
	Public K_SEIRI8 As String 'CHAR(32) 整理番号８
	Public K_SEIRI9 As String 'CHAR(32) 整理番号９
	Public K_SEIRI10 As String 'CHAR(32) 整理番号１０
	Public K_RANK As Integer 'ランク
	Public K_H2TAIOU As Integer 'Ｈ２対応
	Public K_H8HYOUTEN As Integer 'Ｈ８評価点
	Public K_H8HYOUKA As String 'CHAR(30) Ｈ８評価
	Public K_H8TAIOU As Integer 'Ｈ８対応
	Public K_H18HYOUTEN As Integer 'Ｈ18評価点_1次
	Public K_H18HYOUTEN2 As Integer 'Ｈ18評価点2次
	Public K_H18HYOUKA As String 'CHAR(30) Ｈ18評価
	''' <summary>
	''' Three sets of three strings (work type, content, division) carry no suffix, suffix 2 and
	''' suffix 3, giving room for up to three entries. A set the record does not use stays
	''' vbNullString after Init_KASYO.
	''' </summary>
	Public K_SAIGAIGS As String 'CHAR(126) 災害発生年月_工事種別
	Public K_SAIGAINR As String 'CHAR(126) 災害発生年月_内容
	Public K_SAIGAIKB As String 'CHAR(126) 災害発生年月_区分
	Public K_SAIGAIGS2 As String 'CHAR(126) 災害発生年月_工事種別2
	Public K_SAIGAINR2 As String 'CHAR(126) 災害発生年月_内容2
	Public K_SAIGAIKB2 As String 'CHAR(126) 災害発生年月_区分2
	Public K_SAIGAIGS3 As String 'CHAR(126) 災害発生年月_工事種別3
	Public K_SAIGAINR3 As String 'CHAR(126) 災害発生年月_内容3
	Public K_SAIGAIKB3 As String 'CHAR(126) 災害発生年月_区分3
	Public K_KOUSYU As String 'CHAR(32) 工種
	Public K_KIKAKU As String 'CHAR(32) 規格
	Public K_SYURYOU As String 'CHAR(16) 種類（数量）
	''' <summary>
	''' Its note gives the unit as thousands of yen, so an estimate of 1,500,000 yen would be stored
	''' as 1500. The field is a Double, so fractions of a thousand are kept as given.
	''' </summary>
	Public K_GAISAN As Double '種類（概算事業費（千円））
	''' <summary>
	''' The work type, content and start fields repeat as three groups: no suffix, suffix 2 and
	''' suffix 3. Each group is cleared to vbNullString together by Init_KASYO.
	''' </summary>
	Public K_KOUSYUNR As String 'CHAR(126) 工事内容
	Public K_KOUSYUST As String 'CHAR(30) 工事着手
	Public K_KOUSYU2 As String 'CHAR(32) 工種
	Public K_KOUSYUNR2 As String 'CHAR(126) 工事内容
	Public K_KOUSYUST2 As String 'CHAR(30) 工事着手
	Public K_KOUSYU3 As String 'CHAR(32) 工種
	Public K_KOUSYUNR3 As String 'CHAR(126) 工事内容
	Public K_KOUSYUST3 As String 'CHAR(30) 工事着手
	''' <summary>
	''' The date is held as three separate Integers rather than a Date. The cleared value 0/0/0 is
	''' not a real calendar date, so any code that builds a Date from these fields has to check for
	''' it first.
	''' </summary>
	Public K_YEAR As Integer '年
	Public K_MONTH As Integer '月
	Public K_DAY As Integer '日
	Public K_TENKI As Integer '点検日
	Public K_HOUHOU As String 'CHAR(56) 方法
	Public K_HOUHOU1 As String 'CHAR(56) 方法１
	Public K_HOUHOU2 As String 'CHAR(56) 方法２
	Public K_HOUHOU3 As String 'CHAR(56) 方法３
	Public K_SYOKEN1 As String 'CHAR(126) 所見
	Public K_SYOKEN2 As String 'CHAR(126) 所見２
	Public K_JISIN As Integer '点検時震度
	Public K_KAKURITU As Integer '確率年
	Public K_SOUGO As Integer '相互評価点
	Public K_SAIGAISY As String 'CHAR(126)
	Public K_KINKYU As Integer '緊急度
	Public K_DBKBN As Integer 'ＤＢ区分
	Public K_DBCODENO As String 'CHAR(20)_ 点検ｼｰﾄ登録番号
	Public K_DBKOUKU As String 'CHAR(40)
	Public K_DBJIGYO As String 'CHAR(40)
	''' <summary>
	''' K_SISAKU1 to K_SISAKU3 are Integer codes that Init_KASYO resets to 0 like the other numeric
	''' fields.
	''' </summary>
	Public K_SISAKU1 As Integer '指針頃

	Public K_SISAKU2 As Integer '指針状態
	Public K_SISAKU3 As Integer '指針所

	''' <summary>
	''' The fields from here to K_KYOKYAKU mix Strings and Doubles. Init_KASYO resets the Double
	''' measures to 0, so a 0 length or height after clearing means "not entered", not a measured
	''' zero.
	''' </summary>
	Public K_KYORYO As String 'CHAR(30) 橋梁名
	Public K_KYOCYO As Double '橋長
	Public K_KASEN As String 'CHAR(60) 河川名
	Public K_KANRI As String 'CHAR(60) 上流側防護柵
	Public K_KOUBAI As Integer '高欄
	Public K_KEIKAKU As Double '径間
	Public K_SAISIN As Double '最深掘2
	Public K_SOGAIRIT As Double '全体幅
	Public K_SAISYO As Double '最高水位
	Public K_KETASITA As Double '桁下空間
	Public K_DAIKOZO As String 'CHAR(30) 橋台の構造
	Public K_DAIKISO As String 'CHAR(16)_ 橋台の基礎
	Public K_KYAKOZO As String 'CHAR(30) 橋脚の構造
	Public K_KYAKISO As String 'CHAR(16) 橋脚の基礎

	Public K_HASIZIKU As Double '橋軸
	''' <summary>
	''' These year-month values are free text of up to 12 characters, unlike K_YEAR, K_MONTH and
	''' K_DAY, which are Integers. Date logic written for one kind does not apply to the other.
	''' </summary>
	Public K_TENKEN1 As String 'CHAR(12) 点検年月1
	Public K_TENKEN2 As String 'CHAR(12) 点検年月2
	Public K_KYODAI As String 'CHAR(120) 橋台名
	Public K_KYOKYAKU As String 'CHAR(120) 橋脚名

	''' <summary>
	''' Four Double measures, each reset to 0 by Init_KASYO.
	''' </summary>
	Public K_HU1 As Double '拡幅する時の拡幅幅：上
	Public K_HL As Double 'HL25
	Public K_HS As Double 'HS40
	Public K_DS As Double 'DS
	Public K_KIJUNITI As String 'CHAR(126)
	Public K_TAIOKBN As Integer '対応区分
	Public K_RIYUU As String 'CHAR(126) 理由
	''' <summary>
	''' Its note links it to 120 times a count. Nothing in this module computes that value, so the
	''' code that sets the count must also keep this field consistent with it.
	''' </summary>
	Public K_OTHER As Double '理由３用 120掛ける件数
	Public K_DAICYOSA As String 'CHAR(30)
	Public K_KYACYOSA As String 'CHAR(30)

	''' <summary>
	''' One short String is followed by five 126-character Strings numbered 1 to 5. The
	''' questionnaire group continues this numbering from 6 as Integer arrays.
	''' </summary>
	Public K_TOTUKIZ As String 'CHAR(6)    '添付有り無し
	Public K_TOTUKI1 As String 'CHAR(126)
	Public K_TOTUKI2 As String 'CHAR(126)
	Public K_TOTUKI3 As String 'CHAR(126)  '添付有り無し
	Public K_TOTUKI4 As String 'CHAR(126)
	Public K_TOTUKI5 As String 'CHAR(126)

	''' <summary>
	''' Returns every K_ scalar to its cleared state: Strings become vbNullString, Integer and
	''' Double fields become 0, and K_KANRINO_12_15 becomes "0000". Call it before loading the next
	''' record so a field the new source leaves unset cannot keep the previous record's value. It
	''' does not touch any A_ or H_ array. A field added to the declarations must also be added
	''' here, or it will carry its old value across records.
	''' </summary>
	Public Sub Init_KASYO()
		'// Data 変数のクリア

		'回数表の変数定義(管理番号単位)
		'道路所在地マスタ
		K_KIKAN_N = vbNullString
		' vbNullString is Nothing. VB's = operator and Len treat it as an empty string, but
		' calling a .NET String member such as .Length or .Trim on a cleared field throws
		' NullReferenceException.
		K_KIKAN_N2 = vbNullString
		K_KANRINO = vbNullString
		K_KANRINO_1_2 = vbNullString
		K_KANRINO_3 = vbNullString
		K_KANRINO_4_10 = vbNullString
		K_KANRINO_11 = vbNullString
		' Setting this piece to "0000" is deliberate. See its declaration.
		K_KANRINO_12_15 = "0000"
		K_KANRINO_16 = vbNullString
		K_KANRINO_17_24 = vbNullString
		K_TENKENSY = vbNullString
		K_SYOZOKU = vbNullString
		K_ROSENMEI = vbNullString
		K_KITEN1 = vbNullString
		K_KITEN2 = vbNullString
		K_SYUTEN1 = vbNullString
		K_SYUTEN2 = vbNullString
		K_UPDWNKBN = 0
		K_ENCYOU = 0
		K_JIGYOKBN = 0
		K_ADDRESS = vbNullString
		K_ADDRESS1 = vbNullString
		K_ADDRESS2 = vbNullString
		K_ADDRESS3 = vbNullString
		K_ADDRESS4 = vbNullString
		K_ADDRESS5 = vbNullString
		K_ADDRESS6 = vbNullString
		K_ITIMEJRS = vbNullString
		K_IDO1 = 0
		K_IDO2 = 0
		K_IDO3 = 0
		K_KEIDO1 = 0
		K_KEIDO2 = 0
		K_KEIDO3 = 0
		K_SOKUTI = 0
		K_KUKANSTI = 0
		K_KISEI1 = 0
		K_KISEI2 = 0
		K_KOTURYO1 = 0
		K_KOTURYO2 = 0
		K_DIDKUKAN = 0
		K_BUSROSEN = 0
		K_UKAIRO = 0
		K_HSIRIREK = 0
		K_SYOUSAI = vbNullString
		K_TAISYOUM = 0
		K_KUMOKU1 = 0
		K_KUMOKU2 = 0
		K_KUMOKU3 = 0
		K_KUMOKU4 = 0
		K_KUMOKU5 = 0
		K_KUMOKU6 = 0
		K_KUMOKU7 = 0
		K_KUMOKU8 = 0
		K_KUMOKU9 = 0
		K_KUMOKU10 = 0
		K_SEIRI1 = vbNullString
		K_SEIRI2 = vbNullString
		K_SEIRI3 = vbNullString
		K_SEIRI4 = vbNullString
		K_SEIRI5 = vbNullString
		K_SEIRI6 = vbNullString
		K_SEIRI7 = vbNullString
		K_SEIRI8 = vbNullString
		K_SEIRI9 = vbNullString
		K_SEIRI10 = vbNullString
		K_RANK = 0
		K_H2TAIOU = 0
		K_H8HYOUTEN = 0
		K_H8HYOUKA = vbNullString
		K_H8TAIOU = 0
		K_H18HYOUTEN = 0
		K_H18HYOUTEN2 = 0
		K_H18HYOUKA = vbNullString
		K_SAIGAIGS = vbNullString
		K_SAIGAINR = vbNullString
		K_SAIGAIKB = vbNullString
		K_SAIGAIGS2 = vbNullString
		K_SAIGAINR2 = vbNullString
		K_SAIGAIKB2 = vbNullString
		K_SAIGAIGS3 = vbNullString
		K_SAIGAINR3 = vbNullString
		K_SAIGAIKB3 = vbNullString
		K_KOUSYU = vbNullString
		K_KIKAKU = vbNullString
		K_SYURYOU = vbNullString
		K_GAISAN = 0
		K_KOUSYUNR = vbNullString
		K_KOUSYUST = vbNullString
		K_KOUSYU2 = vbNullString
		K_KOUSYUNR2 = vbNullString
		K_KOUSYUST2 = vbNullString
		K_KOUSYU3 = vbNullString
		K_KOUSYUNR3 = vbNullString
		K_KOUSYUST3 = vbNullString
		' Date parts are reset to 0, a value no real year, month or day takes, so a zero here
		' reliably means the date was never filled in.
		K_YEAR = 0
		K_MONTH = 0
		K_DAY = 0
		K_TENKI = 0
		K_HOUHOU = vbNullString
		K_HOUHOU1 = vbNullString
		K_HOUHOU2 = vbNullString
		K_HOUHOU3 = vbNullString
		K_SYOKEN1 = vbNullString
		K_SYOKEN2 = vbNullString
		K_JISIN = 0
		K_KAKURITU = 0
		K_SOUGO = 0
		K_SAIGAISY = vbNullString
		K_KINKYU = 0
		K_DBKBN = 0
		K_DBCODENO = vbNullString
		K_DBKOUKU = vbNullString
		K_DBJIGYO = vbNullString
		K_SISAKU1 = 0
		K_SISAKU2 = 0
		K_SISAKU3 = 0
		K_KYORYO = vbNullString
		K_KYOCYO = 0
		K_KASEN = vbNullString
		K_KANRI = vbNullString
		K_KOUBAI = 0
		K_KEIKAKU = 0
		K_SAISIN = 0
		K_SOGAIRIT = 0
		K_SAISYO = 0
		K_KETASITA = 0
		K_DAIKOZO = vbNullString
		K_DAIKISO = vbNullString
		K_KYAKOZO = vbNullString
		K_KYAKISO = vbNullString
		K_HASIZIKU = 0
		K_TENKEN1 = vbNullString
		K_TENKEN2 = vbNullString
		K_KYODAI = vbNullString
		K_KYOKYAKU = vbNullString
		K_HU1 = 0
		K_HL = 0
		K_HS = 0
		K_DS = 0
		K_KIJUNITI = vbNullString
		K_TAIOKBN = 0
		K_RIYUU = vbNullString
		K_OTHER = 0
		K_DAICYOSA = vbNullString
		K_KYACYOSA = vbNullString
		K_TOTUKIZ = vbNullString

		' All five attachment strings are cleared together with K_TOTUKIZ above, so no attachment
		' text from a previous record can remain.
		K_TOTUKI1 = vbNullString
		K_TOTUKI2 = vbNullString
		K_TOTUKI3 = vbNullString
		K_TOTUKI4 = vbNullString
		K_TOTUKI5 = vbNullString

	End Sub

	'アンケート票
	' カラム数はレコード数
	Public A_KIKAN_N() As String ' CHAR(10)
	''' <summary>
	''' Index i in every A_ array belongs to the same questionnaire row. Sorting, inserting or
	''' removing a row must move that index in all arrays together, or the answers will be attached
	''' to the wrong row. Each array is Nothing until ReDim_ANTEI runs, and indexing it before then
	''' throws NullReferenceException.
	''' </summary>
	Public A_KANRINO() As String ' CHAR(14)
	Public A_RENBAN() As Integer
	Public A_BUBUNKG1() As String ' CHAR(40)
	Public A_BUBUNKG2() As String ' CHAR(40)
	''' <summary>
	''' Every array from A_G1 onward is Integer; only the first four named arrays plus A_BUBUNKG1
	''' and A_BUBUNKG2 hold text. A row that ReDim_ANTEI has allocated but nothing has filled reads
	''' 0 in each Integer array.
	''' </summary>
	Public A_G1() As Integer
	Public A_G21() As Integer
	Public A_G22() As Integer
	Public A_G31() As Integer
	Public A_G32() As Integer
	Public A_G33() As Integer
	Public A_G34() As Integer
	Public A_G35() As Integer
	Public A_G41() As Integer
	Public A_G42() As Integer
	''' <summary>
	''' Each numbered item has its own array, so the number of items is fixed by these declarations.
	''' Adding an item needs a new declaration here and a matching ReDim line in ReDim_ANTEI.
	''' </summary>
	Public A_TINORI1() As Integer
	Public A_TINORI2() As Integer
	Public A_TINORI3() As Integer
	Public A_TINORI4() As Integer
	Public A_TINORI5() As Integer
	Public A_TINORI6() As Integer
	Public A_DONORI1() As Integer
	Public A_DONORI2() As Integer
	Public A_DONORI3() As Integer
	Public A_DONORI4() As Integer
	Public A_HYNORI1() As Integer
	Public A_HYNORI2() As Integer
	Public A_HYNORI3() As Integer
	Public A_HYNORI4() As Integer
	Public A_KENORI1() As Integer
	Public A_HENJOU11() As Integer
	Public A_HENJOU12() As Integer
	Public A_HENJOU13() As Integer
	Public A_HENJOU14() As Integer
	Public A_HENJOU15() As Integer
	Public A_HENJOU16() As Integer
	Public A_HENJOU17() As Integer
	Public A_HENJOU18() As Integer
	Public A_HENJOU19() As Integer
	''' <summary>
	''' After 19 the suffixes go on as 1A, 1B and 1C, so the HENJOU1 family has twelve arrays before
	''' HENJOU21 starts the next family of five.
	''' </summary>
	Public A_HENJOU1A() As Integer
	Public A_HENJOU1B() As Integer
	Public A_HENJOU1C() As Integer
	Public A_HENJOU21() As Integer
	Public A_HENJOU22() As Integer
	Public A_HENJOU23() As Integer
	Public A_HENJOU24() As Integer
	Public A_HENJOU25() As Integer
	Public A_HENORI1() As Integer
	Public A_HENORI2() As Integer
	Public A_TISIZEN1() As Integer
	Public A_TISIZEN2() As Integer
	Public A_TISIZEN3() As Integer
	Public A_TISIZEN4() As Integer
	Public A_TISIZEN5() As Integer
	Public A_TISIZEN6() As Integer
	Public A_TISIZEN7() As Integer
	Public A_DOSIZEN1() As Integer
	Public A_DOSIZEN2() As Integer
	Public A_DOSIZEN3() As Integer
	Public A_DOSIZEN4() As Integer
	Public A_HYSIZEN1() As Integer
	Public A_HYSIZEN2() As Integer
	Public A_HYSIZEN3() As Integer
	Public A_HYSIZEN4() As Integer
	Public A_KESIZEN1() As Integer
	Public A_KESIZEN2() As Integer
	Public A_HESIZEN1() As Integer
	Public A_HESIZEN2() As Integer
	Public A_KONORI() As Integer
	Public A_KOSIZEN() As Integer
	Public A_RIREKI() As Integer
	Public A_TENKENTS() As Integer
	Public A_SAIGAIKT() As Integer
	Public A_SOUGO() As Integer
	Public A_KIBO() As Integer
	Public A_HOUHOU() As Integer
	Public A_HOUKAI() As Integer
	Public A_KATAI() As Integer
	Public A_YAWARAKI() As Integer
	Public A_KUMIAWAS() As Integer
	Public A_NGREBAN() As Integer
	Public A_NORIMEN() As Integer
	Public A_GANTAKAS() As Integer
	Public A_SYAMEN() As Integer
	Public A_SENKYU() As Integer
	Public A_TOUKETU() As Integer
	Public A_WAKIMIZU() As Integer
	Public A_TAISAKU() As Integer
	Public A_ZITIKEI1() As Integer
	Public A_ZITIKEI2() As Integer
	Public A_ZITIKEI3() As Integer
	Public A_ZITIKEI4() As Integer
	Public A_ZITIKEI5() As Integer
	Public A_ZISUBE() As Integer
	Public A_TISITU() As Integer
	Public A_NENDAI() As Integer
	Public A_YUSUI() As Integer
	Public A_REZISUB() As Integer
	Public A_ZICYOU1() As Integer
	Public A_ZICYOU2() As Integer
	Public A_ZICYOU3() As Integer
	Public A_ZICYOU4() As Integer
	Public A_REZISUBT() As Integer
	Public A_TAISAK() As Integer
	Public A_ZESEKI() As Integer
	Public A_ZESYAMK() As Integer
	Public A_ZESYOKU() As Integer
	Public A_ZESYAH() As Integer
	Public A_ZESYAS() As Integer
	Public A_HISEKI() As Integer
	Public A_HISYAMK() As Integer
	Public A_HISYOKU() As Integer
	Public A_HISYAH() As Integer
	Public A_HISYAS() As Integer
	''' <summary>
	''' A_REREKI, A_RIREKI and A_REIREKI are three separate arrays with nearly identical names. Each
	''' is redimensioned on its own, so using the wrong name reads another column without any error.
	''' </summary>
	Public A_REREKI() As Integer
	Public A_SEKISETUCHK() As Integer
	Public A_RYUIKI() As Integer
	Public A_KOUBAI() As Integer
	Public A_KUSA() As Integer
	Public A_RINDOUMU() As Integer
	Public A_KIRETU() As Integer
	Public A_MITIHABA() As Integer
	Public A_KETASITA() As Integer
	Public A_REIREKI() As Integer
	Public A_KEITAI() As Integer
	Public A_KUBUN() As Integer
	Public A_YOHEN1() As Integer
	Public A_YOHEN2() As Integer
	Public A_YOHEN3() As Integer
	Public A_YOHEN4() As Integer
	Public A_YOHEN5() As Integer
	Public A_YOKISO1() As Integer
	Public A_YOKISO2() As Integer
	Public A_YOKISO3() As Integer
	Public A_YOKISO4() As Integer
	Public A_YOMORI1() As Integer
	Public A_YOMORI2() As Integer
	Public A_YOMORI3() As Integer
	Public A_YOMORI4() As Integer
	Public A_YOTIKA1() As Integer
	Public A_YOTIKA2() As Integer
	Public A_YOTIKA3() As Integer
	Public A_YOTIKA4() As Integer
	Public A_YOTIKA5() As Integer
	Public A_YOTIKA6() As Integer
	Public A_YOTIKA7() As Integer
	Public A_YOKEI1() As Integer
	Public A_YOKEI2() As Integer
	Public A_YOKEI3() As Integer
	Public A_YOKEI4() As Integer
	Public A_YOKEI5() As Integer
	Public A_YOOUDA1() As Integer
	Public A_YOOUDA2() As Integer
	Public A_YOOUDA3() As Integer
	Public A_YOOUDA4() As Integer
	Public A_YOOUDA5() As Integer
	Public A_YOKASEN1() As Integer
	Public A_YOKASEN2() As Integer
	Public A_YOKASEN3() As Integer
	Public A_YOKASEN4() As Integer
	Public A_YOKASEN5() As Integer
	Public A_TAHEN() As Integer
	Public A_TAKISO() As Integer
	Public A_TATIKA1() As Integer
	Public A_TATIKA2() As Integer
	Public A_TATIKA3() As Integer
	Public A_TATIKA4() As Integer
	Public A_TATIKA5() As Integer
	Public A_TAKEI1() As Integer
	Public A_TAKEI2() As Integer
	Public A_TAKEI3() As Integer
	Public A_TAKEI4() As Integer
	Public A_TAKEI5() As Integer
	''' <summary>
	''' A_TAKEI with no suffix is an array of its own, separate from A_TAKEI1 to A_TAKEI5. Nothing
	''' in this module derives it from them.
	''' </summary>
	Public A_TAKEI() As Integer
	Public A_HISAI() As Integer
	Public A_MORIDOSH1() As Integer
	Public A_MORIDOSH2() As Integer
	Public A_MORIDOSH3() As Integer
	Public A_SAWAMIZUJK() As Integer
	Public A_JISUBERI() As Integer
	Public A_NANJYAKU() As Integer
	Public A_KISO() As Integer
	Public A_SIJIRYOK() As Integer
	Public A_TIKASUI() As Integer
	Public A_HAISUI() As Integer
	Public A_SENKUTU() As Integer
	Public A_ISIZUMI() As Integer
	''' <summary>
	''' The letter groups hold seven arrays for A, four each for B, C and D, and one for E.
	''' </summary>
	Public A_A1() As Integer
	Public A_A2() As Integer
	Public A_A3() As Integer
	Public A_A4() As Integer
	Public A_A5() As Integer
	Public A_A6() As Integer
	Public A_A7() As Integer
	Public A_B1() As Integer
	Public A_B2() As Integer
	Public A_B3() As Integer
	Public A_B4() As Integer
	Public A_C1() As Integer
	Public A_C2() As Integer
	Public A_C3() As Integer
	Public A_C4() As Integer
	Public A_D1() As Integer
	Public A_D2() As Integer
	Public A_D3() As Integer
	Public A_D4() As Integer
	Public A_E1() As Integer
	''' <summary>
	''' The numbering here runs from 6 to 25, after K_TOTUKI1 to K_TOTUKI5 on the scalar record.
	''' These twenty arrays are Integer, whereas those five are String.
	''' </summary>
	Public A_TOTUKI6() As Integer
	Public A_TOTUKI7() As Integer
	Public A_TOTUKI8() As Integer
	Public A_TOTUKI9() As Integer
	Public A_TOTUKI10() As Integer
	Public A_TOTUKI11() As Integer
	Public A_TOTUKI12() As Integer
	Public A_TOTUKI13() As Integer
	Public A_TOTUKI14() As Integer
	Public A_TOTUKI15() As Integer
	Public A_TOTUKI16() As Integer
	Public A_TOTUKI17() As Integer
	Public A_TOTUKI18() As Integer
	Public A_TOTUKI19() As Integer
	Public A_TOTUKI20() As Integer
	Public A_TOTUKI21() As Integer
	Public A_TOTUKI22() As Integer
	Public A_TOTUKI23() As Integer
	Public A_TOTUKI24() As Integer
	Public A_TOTUKI25() As Integer
	Public A_KISYO() As Integer
	Public A_SEKISETU() As Integer
	Public A_TIKEI() As Integer
	Public A_TOTIRIYO() As Integer
	Public A_MOKIRIDO() As Integer
	Public A_MOKOUBAI() As Integer
	Public A_MOTAKASA() As Integer
	Public A_KINORI() As Integer
	Public A_KIKYORI() As Integer
	Public A_TUNNEL() As Integer

	''' <summary>
	''' Allocates all 237 questionnaire arrays with upper bound iVal, so each holds iVal + 1
	''' elements indexed 0 to iVal. For 10 rows, passing 9 gives exactly 10 slots, while passing 10
	''' gives 11 with slot 10 spare. Passing -1 gives zero-length arrays. ReDim without Preserve
	''' discards earlier contents, leaving Strings as Nothing and Integers as 0, so this call also
	''' resets the group. iVal has no declared type and is converted to an Integer bound at each
	''' ReDim.
	''' </summary>
	Public Sub ReDim_ANTEI(ByVal iVal)
		' Every array gets the same bound so that row indexes stay aligned across the group. An
		' array declared above without a matching line here stays Nothing, or keeps its old length
		' and stale values.
		ReDim A_KIKAN_N(iVal)
		ReDim A_KANRINO(iVal)
		ReDim A_RENBAN(iVal)
		ReDim A_BUBUNKG1(iVal)
		ReDim A_BUBUNKG2(iVal)
		ReDim A_G1(iVal)
		ReDim A_G21(iVal)
		ReDim A_G22(iVal)
		ReDim A_G31(iVal)
		ReDim A_G32(iVal)
		ReDim A_G33(iVal)
		ReDim A_G34(iVal)
		ReDim A_G35(iVal)
		ReDim A_G41(iVal)
		ReDim A_G42(iVal)
		ReDim A_TINORI1(iVal)
		ReDim A_TINORI2(iVal)
		ReDim A_TINORI3(iVal)
		ReDim A_TINORI4(iVal)
		ReDim A_TINORI5(iVal)
		ReDim A_TINORI6(iVal)
		ReDim A_DONORI1(iVal)
		ReDim A_DONORI2(iVal)
		ReDim A_DONORI3(iVal)
		ReDim A_DONORI4(iVal)
		ReDim A_HYNORI1(iVal)
		ReDim A_HYNORI2(iVal)
		ReDim A_HYNORI3(iVal)
		ReDim A_HYNORI4(iVal)
		ReDim A_KENORI1(iVal)
		ReDim A_HENJOU11(iVal)
		ReDim A_HENJOU12(iVal)
		ReDim A_HENJOU13(iVal)
		ReDim A_HENJOU14(iVal)
		ReDim A_HENJOU15(iVal)
		ReDim A_HENJOU16(iVal)
		ReDim A_HENJOU17(iVal)
		ReDim A_HENJOU18(iVal)
		ReDim A_HENJOU19(iVal)
		ReDim A_HENJOU1A(iVal)
		ReDim A_HENJOU1B(iVal)
		ReDim A_HENJOU1C(iVal)
		ReDim A_HENJOU21(iVal)
		ReDim A_HENJOU22(iVal)
		ReDim A_HENJOU23(iVal)
		ReDim A_HENJOU24(iVal)
		ReDim A_HENJOU25(iVal)
		ReDim A_HENORI1(iVal)
		ReDim A_HENORI2(iVal)
		ReDim A_TISIZEN1(iVal)
		ReDim A_TISIZEN2(iVal)
		ReDim A_TISIZEN3(iVal)
		ReDim A_TISIZEN4(iVal)
		ReDim A_TISIZEN5(iVal)
		ReDim A_TISIZEN6(iVal)
		ReDim A_TISIZEN7(iVal)
		ReDim A_DOSIZEN1(iVal)
		ReDim A_DOSIZEN2(iVal)
		ReDim A_DOSIZEN3(iVal)
		ReDim A_DOSIZEN4(iVal)
		ReDim A_HYSIZEN1(iVal)
		ReDim A_HYSIZEN2(iVal)
		ReDim A_HYSIZEN3(iVal)
		ReDim A_HYSIZEN4(iVal)
		ReDim A_KESIZEN1(iVal)
		ReDim A_KESIZEN2(iVal)
		ReDim A_HESIZEN1(iVal)
		ReDim A_HESIZEN2(iVal)
		ReDim A_KONORI(iVal)
		ReDim A_KOSIZEN(iVal)
		ReDim A_RIREKI(iVal)
		ReDim A_TENKENTS(iVal)
		ReDim A_SAIGAIKT(iVal)
		ReDim A_SOUGO(iVal)
		ReDim A_KIBO(iVal)
		ReDim A_HOUHOU(iVal)
		ReDim A_HOUKAI(iVal)
		ReDim A_KATAI(iVal)
		ReDim A_YAWARAKI(iVal)
		ReDim A_KUMIAWAS(iVal)
		ReDim A_NGREBAN(iVal)
		ReDim A_NORIMEN(iVal)
		ReDim A_GANTAKAS(iVal)
		ReDim A_SYAMEN(iVal)
		ReDim A_SENKYU(iVal)
		ReDim A_TOUKETU(iVal)
		ReDim A_WAKIMIZU(iVal)
		ReDim A_TAISAKU(iVal)
		ReDim A_ZITIKEI1(iVal)
		ReDim A_ZITIKEI2(iVal)
		ReDim A_ZITIKEI3(iVal)
		ReDim A_ZITIKEI4(iVal)
		ReDim A_ZITIKEI5(iVal)
		ReDim A_ZISUBE(iVal)
		ReDim A_TISITU(iVal)
		ReDim A_NENDAI(iVal)
		ReDim A_YUSUI(iVal)
		ReDim A_REZISUB(iVal)
		ReDim A_ZICYOU1(iVal)
		ReDim A_ZICYOU2(iVal)
		ReDim A_ZICYOU3(iVal)
		ReDim A_ZICYOU4(iVal)
		ReDim A_REZISUBT(iVal)
		ReDim A_TAISAK(iVal)
		ReDim A_ZESEKI(iVal)
		ReDim A_ZESYAMK(iVal)
		ReDim A_ZESYOKU(iVal)
		ReDim A_ZESYAH(iVal)
		ReDim A_ZESYAS(iVal)
		ReDim A_HISEKI(iVal)
		ReDim A_HISYAMK(iVal)
		ReDim A_HISYOKU(iVal)
		ReDim A_HISYAH(iVal)
		ReDim A_HISYAS(iVal)
		ReDim A_REREKI(iVal)
		ReDim A_SEKISETUCHK(iVal)
		ReDim A_RYUIKI(iVal)
		ReDim A_KOUBAI(iVal)
		ReDim A_KUSA(iVal)
		ReDim A_RINDOUMU(iVal)
		ReDim A_KIRETU(iVal)
		ReDim A_MITIHABA(iVal)
		ReDim A_KETASITA(iVal)
		ReDim A_REIREKI(iVal)
		ReDim A_KEITAI(iVal)
		ReDim A_KUBUN(iVal)
		ReDim A_YOHEN1(iVal)
		ReDim A_YOHEN2(iVal)
		ReDim A_YOHEN3(iVal)
		ReDim A_YOHEN4(iVal)
		ReDim A_YOHEN5(iVal)
		ReDim A_YOKISO1(iVal)
		ReDim A_YOKISO2(iVal)
		ReDim A_YOKISO3(iVal)
		ReDim A_YOKISO4(iVal)
		ReDim A_YOMORI1(iVal)
		ReDim A_YOMORI2(iVal)
		ReDim A_YOMORI3(iVal)
		ReDim A_YOMORI4(iVal)
		ReDim A_YOTIKA1(iVal)
		ReDim A_YOTIKA2(iVal)
		ReDim A_YOTIKA3(iVal)
		ReDim A_YOTIKA4(iVal)
		ReDim A_YOTIKA5(iVal)
		ReDim A_YOTIKA6(iVal)
		ReDim A_YOTIKA7(iVal)
		ReDim A_YOKEI1(iVal)
		ReDim A_YOKEI2(iVal)
		ReDim A_YOKEI3(iVal)
		ReDim A_YOKEI4(iVal)
		ReDim A_YOKEI5(iVal)
		ReDim A_YOOUDA1(iVal)
		ReDim A_YOOUDA2(iVal)
		ReDim A_YOOUDA3(iVal)
		ReDim A_YOOUDA4(iVal)
		ReDim A_YOOUDA5(iVal)
		ReDim A_YOKASEN1(iVal)
		ReDim A_YOKASEN2(iVal)
		ReDim A_YOKASEN3(iVal)
		ReDim A_YOKASEN4(iVal)
		ReDim A_YOKASEN5(iVal)
		ReDim A_TAHEN(iVal)
		ReDim A_TAKISO(iVal)
		ReDim A_TATIKA1(iVal)
		ReDim A_TATIKA2(iVal)
		ReDim A_TATIKA3(iVal)
		ReDim A_TATIKA4(iVal)
		ReDim A_TATIKA5(iVal)
		ReDim A_TAKEI1(iVal)
		ReDim A_TAKEI2(iVal)
		ReDim A_TAKEI3(iVal)
		ReDim A_TAKEI4(iVal)
		ReDim A_TAKEI5(iVal)
		ReDim A_TAKEI(iVal)
		ReDim A_HISAI(iVal)
		ReDim A_MORIDOSH1(iVal)
		ReDim A_MORIDOSH2(iVal)
		ReDim A_MORIDOSH3(iVal)
		ReDim A_SAWAMIZUJK(iVal)
		ReDim A_JISUBERI(iVal)
		ReDim A_NANJYAKU(iVal)
		ReDim A_KISO(iVal)
		ReDim A_SIJIRYOK(iVal)
		ReDim A_TIKASUI(iVal)
		ReDim A_HAISUI(iVal)
		ReDim A_SENKUTU(iVal)
		ReDim A_ISIZUMI(iVal)
		ReDim A_A1(iVal)
		ReDim A_A2(iVal)
		ReDim A_A3(iVal)
		ReDim A_A4(iVal)
		ReDim A_A5(iVal)
		ReDim A_A6(iVal)
		ReDim A_A7(iVal)
		ReDim A_B1(iVal)
		ReDim A_B2(iVal)
		ReDim A_B3(iVal)
		ReDim A_B4(iVal)
		ReDim A_C1(iVal)
		ReDim A_C2(iVal)
		ReDim A_C3(iVal)
		ReDim A_C4(iVal)
		ReDim A_D1(iVal)
		ReDim A_D2(iVal)
		ReDim A_D3(iVal)
		ReDim A_D4(iVal)
		ReDim A_E1(iVal)
		ReDim A_TOTUKI6(iVal)
		ReDim A_TOTUKI7(iVal)
		ReDim A_TOTUKI8(iVal)
		ReDim A_TOTUKI9(iVal)
		ReDim A_TOTUKI10(iVal)
		ReDim A_TOTUKI11(iVal)
		ReDim A_TOTUKI12(iVal)
		ReDim A_TOTUKI13(iVal)
		ReDim A_TOTUKI14(iVal)
		ReDim A_TOTUKI15(iVal)
		ReDim A_TOTUKI16(iVal)
		ReDim A_TOTUKI17(iVal)
		ReDim A_TOTUKI18(iVal)
		ReDim A_TOTUKI19(iVal)
		ReDim A_TOTUKI20(iVal)
		ReDim A_TOTUKI21(iVal)
		ReDim A_TOTUKI22(iVal)
		ReDim A_TOTUKI23(iVal)
		ReDim A_TOTUKI24(iVal)
		ReDim A_TOTUKI25(iVal)
		ReDim A_KISYO(iVal)
		ReDim A_SEKISETU(iVal)
		ReDim A_TIKEI(iVal)
		ReDim A_TOTIRIYO(iVal)
		ReDim A_MOKIRIDO(iVal)
		ReDim A_MOKOUBAI(iVal)
		ReDim A_MOTAKASA(iVal)
		ReDim A_KINORI(iVal)
		ReDim A_KIKYORI(iVal)
		' A_TUNNEL is both the last declaration and the last ReDim. The two lists run in the same
		' order, which makes a missing or extra entry easy to find by comparing them.
		ReDim A_TUNNEL(iVal)
	End Sub

	''' <summary>
	''' This second group of parallel arrays mixes String, Integer and Double, all sized together by
	''' ReDim_HISAI. Index i refers to the same row in every array, and each array is Nothing until
	''' that call runs.
	''' </summary>
	Public H_KIKAN_N() As String
	Public H_KANRINO() As String
	Public H_RENBAN() As Integer
	Public H_SAIGAISYU() As String
	Public H_KITEN1() As String
	Public H_KITEN2() As String
	Public H_SYUTEN1() As String
	Public H_SYUTEN2() As String
	Public H_KUBUN() As Integer
	Public H_TENKEN() As Integer
	''' <summary>
	''' Two coordinates are each stored as Integer degrees, Integer minutes and Double seconds, the
	''' same split used by the K_IDO and K_KEIDO fields.
	''' </summary>
	Public H_TOUDO() As Integer
	Public H_TOUHUN() As Integer
	Public H_TOUBYO() As Double
	Public H_HOKUDO() As Integer
	Public H_HOKUHUN() As Integer
	Public H_HOKUBYO() As Double
	Public H_SOKUTI() As Integer
	''' <summary>
	''' Each row's date is three Integers. An allocated but unfilled row reads 0/0/0, which is not a
	''' valid date.
	''' </summary>
	Public H_NEN() As Integer
	Public H_TUKI() As Integer
	Public H_HI() As Integer
	Public H_HABA() As Double
	Public H_NAGA() As Double
	Public H_HUKA() As Double


	''' <summary>
	''' The width note is not enforced. Each element is an ordinary String of any length, and it is
	''' Nothing until assigned.
	''' </summary>
	Public H_SAIGAIKOME() As String 'CHAR(126)

	Public H_REN() As Double
	Public H_SAID() As Double
	Public H_SIND() As Double
	Public H_KASOK() As Double
	Public H_ZINS() As Integer
	Public H_HUSYO() As Integer
	Public H_BUSON() As String
	Public H_HIGAI() As Double
	Public H_HGAIKOME() As String
	Public H_ROKATA1() As Integer
	Public H_ROKATA2() As Integer
	Public H_ZENMEN() As String
	Public H_KATAGAWA() As String

	Public H_SEKONEN() As String
	Public H_KOUSYU() As String


	Public H_GAI() As Double
	Public H_KYORYO() As String
	Public H_KASETU() As String
	Public H_KYOTYO() As Double
	Public H_SAISYO() As Double
	Public H_KASEN() As String


	Public H_KANRI() As String

	Public H_KYOUKYAKUSH() As Integer
	Public H_GOGAN1() As Integer
	Public H_GOGAN2() As Integer
	Public H_KYOUDAIMD1() As Integer
	Public H_KYOUDAIMD2() As Integer
	''' <summary>
	''' H_SONOTA1 is Integer and H_SONOTA2 is String, so this numbered pair cannot be filled by one
	''' shared conversion. By contrast, H_RYUSYUT1/2 and H_TINKA1/2 are String in both members.
	''' </summary>
	Public H_SONOTA1() As Integer
	Public H_SONOTA2() As String
	Public H_RYUSYUT1() As String
	Public H_RYUSYUT2() As String
	Public H_KYOKYAK() As String
	Public H_KYODAI() As String
	Public H_TINKA1() As String
	Public H_TINKA2() As String

	Public H_HAIMEN() As Integer
	Public H_OTHER() As String

	Public H_SAIKOME() As String

	Public H_YUKUBUN() As Integer


	''' <summary>
	''' Allocates all 63 H_ arrays with upper bound iVal, giving iVal + 1 elements indexed 0 to iVal
	''' and discarding previous contents. For example, after ReDim_HISAI(4) each array has five
	''' slots with Strings as Nothing and numbers as 0. H_KANRINO(4) is then valid, while
	''' H_KANRINO(5) throws IndexOutOfRangeException. This call is independent of ReDim_ANTEI, so
	''' the two groups can hold different row counts.
	''' </summary>
	Public Sub ReDim_HISAI(ByVal iVal)
		ReDim H_KIKAN_N(iVal)
		ReDim H_KANRINO(iVal)
		ReDim H_RENBAN(iVal)
		ReDim H_SAIGAISYU(iVal)
		ReDim H_KITEN1(iVal)
		ReDim H_KITEN2(iVal)
		ReDim H_SYUTEN1(iVal)
		ReDim H_SYUTEN2(iVal)
		ReDim H_KUBUN(iVal)
		ReDim H_TENKEN(iVal)
		ReDim H_TOUDO(iVal)
		ReDim H_TOUHUN(iVal)
		ReDim H_TOUBYO(iVal)
		ReDim H_HOKUDO(iVal)
		ReDim H_HOKUHUN(iVal)
		ReDim H_HOKUBYO(iVal)
		ReDim H_SOKUTI(iVal)
		ReDim H_NEN(iVal)
		ReDim H_TUKI(iVal)
		ReDim H_HI(iVal)
		ReDim H_HABA(iVal)
		ReDim H_NAGA(iVal)
		ReDim H_HUKA(iVal)
		ReDim H_SAIGAIKOME(iVal)
		ReDim H_REN(iVal)
		ReDim H_SAID(iVal)
		ReDim H_SIND(iVal)
		ReDim H_KASOK(iVal)
		ReDim H_ZINS(iVal)
		ReDim H_HUSYO(iVal)
		ReDim H_BUSON(iVal)
		ReDim H_HIGAI(iVal)
		ReDim H_HGAIKOME(iVal)
		ReDim H_ROKATA1(iVal)
		ReDim H_ROKATA2(iVal)
		ReDim H_ZENMEN(iVal)
		ReDim H_KATAGAWA(iVal)
		ReDim H_SEKONEN(iVal)
		ReDim H_KOUSYU(iVal)
		ReDim H_GAI(iVal)
		ReDim H_KYORYO(iVal)
		ReDim H_KASETU(iVal)
		ReDim H_KYOTYO(iVal)
		ReDim H_SAISYO(iVal)
		ReDim H_KASEN(iVal)
		ReDim H_KANRI(iVal)
		ReDim H_KYOUKYAKUSH(iVal)
		ReDim H_GOGAN1(iVal)
		ReDim H_GOGAN2(iVal)
		ReDim H_KYOUDAIMD1(iVal)
		ReDim H_KYOUDAIMD2(iVal)
		ReDim H_SONOTA1(iVal)
		ReDim H_SONOTA2(iVal)
		ReDim H_RYUSYUT1(iVal)
		ReDim H_RYUSYUT2(iVal)
		ReDim H_KYOKYAK(iVal)
		ReDim H_KYODAI(iVal)
		ReDim H_TINKA1(iVal)
		ReDim H_TINKA2(iVal)
		ReDim H_HAIMEN(iVal)
		ReDim H_OTHER(iVal)
		ReDim H_SAIKOME(iVal)
		' H_YUKUBUN is both the last declaration and the last ReDim. A new column needs an entry
		' in both lists, or its array will not follow the group's size.
		ReDim H_YUKUBUN(iVal)
	End Sub

End Module
