''' <summary>
''' Holds the string constants the program uses to lay out and write its XML data: folder names,
''' data file names, DTD file names, root element names, header and root-tag templates, and the
''' Japanese element names. The folder, file and DTD constants come in matching sets, one per kind
''' of document, and each set holds only by naming. The templates take these names through
''' String.Format placeholders, so a root element name and its DTD file are combined into one
''' header. ContInfo's constructor passes the element names to each DataInfo it registers, so
''' changing a tag's text changes what that field is tied to.
''' </summary>
Public Class DefXml

#Region "データ保存場所、ファイル名、その他定数"

    ''' <summary>
    ''' Folder names are relative to a data root. Each ...ORG value is its parent folder plus
    ''' "\ORG", so Path.Combine(root, STR_DIRGYOMU_REPORTORG) gives root\REPORT\ORG, nested two
    ''' levels through the Windows separator.
    ''' </summary>
    Public Const STR_DIRGYOMU_REPORT As String = "REPORT"            '業務資料フォルダ
    Public Const STR_DIRGYOMU_REPORTORG As String = "REPORT\ORG"            '業務資料オリジナルファイルフォルダ
    ''' <summary>
    ''' This folder is DRAWING, while the construction-side drawing folder further down is DRAWINGF;
    ''' only the trailing F keeps the two apart.
    ''' </summary>
    Public Const STR_DIRGYOMU_DRAWING As String = "DRAWING"            '図面(業務フォルダです。)
    Public Const STR_DIRGYOMU_DRAWINGORG As String = "DRAWING\ORG"            '図面オリジナルファイルフォルダ(業務フォルダです。)
    Public Const STR_DIRKOJI_PLAN As String = "PLAN"            '施工計画書
    Public Const STR_DIRKOJI_PLANORG As String = "PLAN\ORG"        '施工計画書オリジナル
    Public Const STR_DIRKOJI_SCHEDULE As String = "SCHEDULE"            '工程表
    Public Const STR_DIRKOJI_SCHEDULEORG As String = "SCHEDULE\ORG"            '工程表オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_MEET As String = "MEET"            '打合せ簿
    Public Const STR_DIRKOJI_MEETORG As String = "MEET\ORG"            '打合せ簿オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_MATERIAL As String = "MATERIAL"            '機材関係資料
    Public Const STR_DIRKOJI_MATERIALORG As String = "MATERIAL\ORG"            '機材関係資料オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_PROCESS As String = "PROCESS"            '施工関係資料
    Public Const STR_DIRKOJI_PROCESSORG As String = "PROCESS\ORG"            '施工関係資料オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_INSPECT As String = "INSPECT"            '検査関係資料
    Public Const STR_DIRKOJI_INSPECTORG As String = "INSPECT\ORG"            '検査関係資料オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_SALVAGE As String = "SALVAGE"            '発生材関係資料
    Public Const STR_DIRKOJI_SALVAGEORG As String = "SALVAGE\ORG"            '発生材関係資料オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_DRAWINGF As String = "DRAWINGF"            '図面(工事フォルダです。)
    Public Const STR_DIRKOJI_DRAWINGFORG As String = "DRAWINGF\ORG"            '図面オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_MAINT As String = "MAINT"            '保守に関する資料
    Public Const STR_DIRKOJI_MAINTORG As String = "MAINT\ORG"            '保守に関する資料オリジナルファイルフォルダ
    Public Const STR_DIRKOJI_OTHRS As String = "OTHRS"            'その他資料
    Public Const STR_DIRKOJI_OTHRSORG As String = "OTHRS\ORG"            'その他資料オリジナルファイルフォルダ
    ''' <summary>
    ''' ICON and BORING have no ORG subfolder constant here.
    ''' </summary>
    Public Const STR_DIR_ICON As String = "ICON"
    Public Const STR_DIR_BORING As String = "BORING"

    'data/データファイル--------------------------------------------------
    Public Const STR_XMLINDEXC As String = "INDEX_C.XML"        'インデックスデータファイル(INDEX_C.XML)
    ''' <summary>
    ''' Each data file name matches a DTD constant in the next group by name, for example PLAN.XML
    ''' with PLAN_B04.DTD.
    ''' </summary>
    Public Const STR_XMLPLAN As String = "PLAN.XML"         '各情報毎に、ファイル名が定められているデータファイル
    Public Const STR_XMLSCHEDULE As String = "SCHEDULE.XML"
    Public Const STR_XMLMEET As String = "MEET.XML"
    Public Const STR_XMLMATERIAL As String = "MATERIAL.XML"
    Public Const STR_XMLPROCESS As String = "PROCESS.XML"
    Public Const STR_XMLINSPECT As String = "INSPECT.XML"
    Public Const STR_XMLSALVAGE As String = "SALVAGE.XML"
    Public Const STR_XMLMAINT As String = "MAINT.XML"
    Public Const STR_XMLOTHRS As String = "OTHRS.XML"
    Public Const STR_XMLDRAWINGF As String = "DRAWINGF.XML"
    ''' <summary>
    ''' There are two index files, INDEX_C.XML and INDEX_D.XML, and each has its own DTD:
    ''' IDXC_B04.DTD and IDXD_B04.DTD.
    ''' </summary>
    Public Const STR_XMLINDEXD As String = "INDEX_D.XML"        'インデックスデータファイル(INDEX_D.XML)
    Public Const STR_XMLREPORT As String = "REPORT.XML"
    Public Const STR_XMLDRAWING As String = "DRAWING.XML"

    'dtd/データファイル------------------------------------------------------
    Public Const STR_DTDINDEXC As String = "IDXC_B04.DTD"        'インデックスデータファイル(INDEX_C.XML)
    Public Const STR_DTDPLAN As String = "PLAN_B04.DTD"    '各情報毎に、ファイル名が定められているデータファイル
    Public Const STR_DTDSCHEDULE As String = "SCHD_B04.DTD"
    Public Const STR_DTDMEET As String = "MEET_B04.DTD"
    Public Const STR_DTDMATERIAL As String = "MTRL_B04.DTD"
    Public Const STR_DTDPROCESS As String = "PROC_B04.DTD"
    Public Const STR_DTDINSPECT As String = "INSP_B04.DTD"
    Public Const STR_DTDSALVAGE As String = "SLVG_B04.DTD"
    Public Const STR_DTDMAINT As String = "MNT_B04.DTD"
    Public Const STR_DTDOTHRS As String = "OTHR_B04.DTD"
    Public Const STR_DTDINDEXD As String = "IDXD_B04.DTD"        'インデックスデータファイル(INDEX_D.XML)
    Public Const STR_DTDREPORT As String = "REP_B04.DTD"
    Public Const STR_DTDDRAW As String = "DRAW_B04.DTD"
    ''' <summary>
    ''' This holds the same text as STR_DTDDRAW, so both drawing sets are declared against one DTD
    ''' file. Editing one of the two constants leaves the other unchanged.
    ''' </summary>
    Public Const STR_DTDDRAWF As String = "DRAW_B04.DTD"

    ''' <summary>
    ''' Root element names fill the {0} of csHeader2 and of the start and end templates. XML
    ''' validity requires the DOCTYPE name to equal the root element, so the same name must go into
    ''' both.
    ''' </summary>
    Public Const STR_DOCPLAN As String = "plandata"
    Public Const STR_DOCSCHEDULE As String = "scheduledata"
    Public Const STR_DOCMEET As String = "meetdata"
    Public Const STR_DOCMATERIAL As String = "materialdata"
    Public Const STR_DOCPROCESS As String = "processdata"
    Public Const STR_DOCINSPECT As String = "inspectdata"
    Public Const STR_DOCSALVAGE As String = "salvagedata"
    Public Const STR_DOCMAINT As String = "maintdata"
    Public Const STR_DOCOTHRS As String = "othrsdata"
    Public Const STR_DOCREPORT As String = "reportdata"
    Public Const STR_DOCDRAWING As String = "drawingdata"
    Public Const STR_DOCCONST As String = "constdata"
    Public Const STR_DOCGYOMU As String = "gyomudata"


#End Region  'Folder_Filename

#Region "XML書き込み用定数"
    ''' <summary>
    ''' The declaration names Shift_JIS, so whatever writes this text must encode the file in
    ''' Shift_JIS. Otherwise a parser will misread the Japanese element names.
    ''' </summary>
    Public Const csHeader1 As String = "<?xml version=""1.0"" encoding=""Shift_JIS"" ?>"  '基本ヘッダ
    ''' <summary>
    ''' For example, String.Format(csHeader2, STR_DOCPLAN, STR_DTDPLAN) yields &lt;!DOCTYPE plandata
    ''' SYSTEM "PLAN_B04.DTD"&gt;. Doubled quotes are the VB escape for one quote.
    ''' </summary>
    Public Const csHeader2 As String = "<!DOCTYPE {0} SYSTEM ""{1}"">" '基本ヘッダ

    ''' <summary>
    ''' The start tag carries a fixed DTD_version of 04. String.Format(csReportData_S,
    ''' STR_DOCREPORT) gives &lt;reportdata DTD_version="04"&gt;, and the _E template needs the same
    ''' name to close it.
    ''' </summary>
    Public Const csReportData_S As String = "<{0} DTD_version=""04"">"
    Public Const csReportData_E As String = "</{0}>"

    ''' <summary>
    ''' The drawing and construction pairs hold the same text as the report pair and differ only in
    ''' their constant names.
    ''' </summary>
    Public Const csDrawingData_S As String = "<{0} DTD_version=""04"">"
    Public Const csDrawingData_E As String = "</{0}>"

    Public Const csConstData_S As String = "<{0} DTD_version=""04"">"
    Public Const csConstData_E As String = "</{0}>"

#End Region

#Region "XMLタグ"
    ''' <summary>
    ''' Element names are written as Japanese text. The value, not the constant name, is what
    ''' appears in the XML, so editing one renames that element in every file written afterwards.
    ''' </summary>
    Public Const SOFT_INFO As String = "ソフトウェア情報" 'ソフトウェア情報Tag1
    Public Const SOFT_NAME As String = "ソフトウェア名"     'ソフトウェア情報Tag2
    Public Const SOFT_VERSION As String = "バージョン情報"     'ソフトウェア情報Tag2
    Public Const MAKER_NAME As String = "メーカ名"     'ソフトウェア情報Tag2
    Public Const MAKER_CONTACT As String = "メーカ連絡先"     'ソフトウェアメーカー用Tag2
    Public Const MAKER_TAG As String = "ソフトウェアメーカ用TAG"     'ソフトウェアメーカー用Tag2
    '資料情報
    '資料オリジナルファイル情報
    '[付属] 【中分類】その他

    '中分類　[図面情報]図面
    '詳細にタグ情報が必要な場合はここに追加・修正
    Public Const MATERIAL_INFO As String = "資料情報" '資料情報Tag1
    ''' <summary>
    ''' The material tags cover the classifications, name, date, subtitle, file and creating
    ''' software. The original-file tags follow them as their own group.
    ''' </summary>
    Public Const MATERIAL_BKIND As String = "資料大分類"  '大分類
    Public Const MATERIAL_SKIND As String = "資料小分類"  '小分類
    Public Const MATERIAL_NAME As String = "資料名称" '名称
    Public Const MATERIAL_CREATE_DATE As String = "資料作成日" '資料作成日
    Public Const MATERIAL_SUBTITLE As String = "資料副題" '資料副題
    Public Const MATERIAL_FILE As String = "資料ファイル名" 'ファイル名
    Public Const MATERIAL_SOFT As String = "資料ファイル作成ソフトウェア名"  'ソフトウェア名
    Public Const ORIGINAL_INFO As String = "資料オリジナルファイル情報"  'オリジナルファイル情報
    Public Const ORIGINAL_NAME As String = "資料オリジナルファイル名"  'オリジナルファイル情報ファイル名
    Public Const ORIGINAL_SOFT As String = "資料オリジナルファイル作成ソフトウェア名" 'オリジナルファイル情報ソフトウェア名
    Public Const OTHER_INFO As String = "その他"
    Public Const ACCEPT_EXPLANATION As String = "受注者説明文"
    Public Const OTHER_RESERVED As String = "予備"

    '図面情報
    Public Const DRAW_INFO As String = "図面情報"  '図面情報Tag1
    Public Const DRAW_NAME As String = "図面名称" '名称
    Public Const DRAW_KIND As String = "図面種類" '図面種類
    Public Const DRAW_FLOOR As String = "階数" '階数
    Public Const DRAW_NUM As String = "図面総数" '図面総数
    Public Const DRAW_NO As String = "図面番号" '図面番号
    Public Const DRAW_SCALE As String = "図面尺度" '図面尺度
    ''' <summary>
    ''' These two hold the same text as INST_CODE and BUILD_CODE further down. By text alone, a
    ''' drawing's facility or building code cannot be told apart from the facility and building
    ''' entries.
    ''' </summary>
    Public Const DRAW_INST_CODE As String = "施設識別コード"  '施設識別コード
    Public Const DRAW_BUILD_CODE As String = "建築物識別コード"   '建築物識別コード
    Public Const DRAW_CONST_KIND As String = "工事種別"  '工事種別
    Public Const DRAW_EXIST As String = "電子成果品の有無" '電子成果品の有無
    Public Const DRAW_FILE As String = "図面ファイル名" 'ファイル名
    Public Const ORIGINAL_INFO_ZUMEN As String = "図面オリジナルファイル情報"  'オリジナルファイル情報
    Public Const ORIGINAL_FILE_ZUMEN As String = "図面オリジナルファイル名"  'オリジナルファイル情報ファイル名
    Public Const ORIGINAL_SOFT_ZUMEN As String = "図面オリジナルファイル作成ソフトウェア名"  'オリジナルファイル情報ソフトウェア名

    ''' <summary>
    ''' Folder-name elements record the folder names. Each name-and-original pair mirrors the
    ''' STR_DIR... pairs above.
    ''' </summary>
    Public Const REPORT_FOLDER As String = "資料フォルダ名"
    Public Const REPORT_ORIGINAL As String = "資料オリジナルファイルフォルダ名"
    '業務情報
    Public Const BUSINESS_INFO As String = "業務情報"  '業務情報Tag1
    Public Const BUSINESS_CODE As String = "業務番号"  '業務番号
    Public Const BUSINESS_NAME As String = "業務名称" '業務名称
    Public Const BUSINESS_KIND As String = "業務種別"
    ''' <summary>
    ''' This has the same text as CONST_MONEY, so the business and construction information both
    ''' write an element named 契約金額.
    ''' </summary>
    Public Const CONTRACT_PRICE As String = "契約金額"  '契約金額
    Public Const PERIOD_START As String = "履行開始日"   '履行開始日
    Public Const PERIOD_END As String = "履行完了日" '履行完了日
    Public Const FREE_FIELD As String = "業務内容" '自由フィールド

    Public Const BASIC_INFO As String = "基礎情報"
    Public Const MEDIA_NO As String = "メディア番号"
    Public Const MEDIA_NUM As String = "メディア総枚数"
    Public Const MEDIA_KIND As String = "メディア種別"
    Public Const MEDIA_FORMAT As String = "メディアフォーマット"

    ''' <summary>
    ''' Each ...FOLDER and ...ORIGINAL pair names the elements holding one document kind's folder
    ''' and its ORG folder.
    ''' </summary>
    Public Const PLAN_FOLDER As String = "施工計画書フォルダ名"
    Public Const PLAN_ORIGINAL As String = "施工計画書オリジナルファイルフォルダ名"
    Public Const SCHE_FOLDER As String = "工程表フォルダ名"
    Public Const SCHE_ORIGINAL As String = "工程表オリジナルファイルフォルダ名"
    Public Const MEET_FOLDER As String = "打合せ簿フォルダ名"
    Public Const MEET_ORIGINAL As String = "打合せ簿オリジナルファイルフォルダ名"
    Public Const MATE_FOLDER As String = "機材関係資料フォルダ名"
    Public Const MATE_ORIGINAL As String = "機材関係資料オリジナルファイルフォルダ名"
    Public Const PROC_FOLDER As String = "施工関係資料フォルダ名"
    Public Const PROC_ORIGINAL As String = "施工関係資料オリジナルファイルフォルダ名"
    Public Const INSP_FOLDER As String = "検査関係資料フォルダ名"
    Public Const INSP_ORIGINAL As String = "検査関係資料オリジナルファイルフォルダ名"
    Public Const SALV_FOLDER As String = "発生材関係資料フォルダ名"
    Public Const SALV_ORIGINAL As String = "発生材関係資料オリジナルファイルフォルダ名"
    Public Const DRAW_FOLDER As String = "完成図フォルダ名"
    Public Const DRAW_ORIGINAL As String = "完成図オリジナルファイルフォルダ名"
    ''' <summary>
    ''' DRAW_FOLDER and DRAW_FOLDER2 (and their ORIGINAL pairs) use different text, 完成図 and 図面, so
    ''' they are two separate element names.
    ''' </summary>
    Public Const DRAW_FOLDER2 As String = "図面フォルダ名"
    Public Const DRAW_ORIGINAL2 As String = "図面オリジナルファイルフォルダ名"
    Public Const MAIN_FOLDER As String = "保全に関する資料フォルダ名"
    Public Const MAIN_ORIGINAL As String = "保全に関する資料オリジナルファイルフォルダ名"
    Public Const OTHR_FOLDER As String = "その他資料フォルダ名"
    Public Const OTHR_ORIGINAL As String = "その他資料オリジナルファイルフォルダ名"

    Public Const CONST_INFO As String = "工事情報"  '工事情報Tag1
    Public Const CONST_NO As String = "工事番号" '工事番号
    Public Const CONST_NAME As String = "工事名称" '工事名称
    Public Const CONST_FIELD As String = "工事分野" '工事分野
    Public Const CONST_INDUSTRY As String = "工事業種" '工事業種
    Public Const CONST_KIND As String = "工種" '工種
    Public Const CONST_FORM As String = "工法型式" '工法型式
    Public Const CONST_MONEY As String = "契約金額" '契約金額
    Public Const CONST_START As String = "工期開始日" '工期開始日
    Public Const CONST_END As String = "工期終了日" '工期終了日
    Public Const CONST_CONTENT As String = "工事内容" '工事内容
    Public Const ORDER_INFO As String = "発注者情報"  '発注者情報Tag1
    Public Const ORDER_CODE As String = "発注者コード" '発注者コード
    Public Const ORDER_NAME As String = "発注者名称" '発注者名称
    Public Const CONT_INFO As String = "受注者情報"  '受注者情報Tag1
    ''' <summary>
    ''' ContInfo's constructor pairs CONST_INFO with CONT_CODE, and with CONT_NAME below, in the two
    ''' DataInfo entries it registers.
    ''' </summary>
    Public Const CONT_CODE As String = "受注者コード" '受注者コード
    Public Const CONT_NAME As String = "受注者名称" '受注者名称
    Public Const INST_INFO As String = "施設情報"  '施設情報Tag1
    Public Const INST_CODE As String = "施設識別コード"  '施設識別コード
    Public Const INST_NAME As String = "施設名称" '施設名称
    Public Const INST_LATI As String = "施設基準点緯度" '施設基準点(緯度)
    Public Const INST_LONG As String = "施設基準点経度" '施設基準点(経度)
    Public Const BUILD_INFO As String = "建築物情報"  '建築物情報Tag1
    Public Const BUILD_CODE As String = "建築物識別コード"   '建築物識別コード
    Public Const BUILD_NAME As String = "建築物名称" '建築物名称
    Public Const BUILD_PLACE As String = "所在地"  '所在地
    Public Const BUILD_LATI As String = "建築物基準点緯度" '建築物基準点(緯度)
    Public Const BUILD_LONG As String = "建築物基準点経度" '建築物基準点(経度)
    ''' <summary>
    ''' RESV_INFO holds the same text as OTHER_RESERVED, so both map to an element named 予備.
    ''' </summary>
    Public Const RESV_INFO As String = "予備"  '予備

#End Region 'TAG

End Class
