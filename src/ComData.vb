''' <summary>
''' Holds the application's shared constants, enums and read-only colors: list kinds, the check
''' result codes, folder names, ini section and key names, tab and window titles, element-count
''' limits for read-in data, and the colors for error highlighting. The CHK_* codes are the
''' per-field results that the info classes' Validate methods store and count. The VAL_* constants
''' alias them, so either name compares equal. ComConst.RCODE gives the first four codes as an enum.
''' Nothing here computes; other classes only reference these members.
''' </summary>
Public Class ComData

    ''' <summary>
    ''' Members take implicit values from 0 in order, so MediaKind is 0, MaterialBKind1 is 4 and
    ''' DrawConstField is 16; inserting a member in the middle shifts every later value.
    ''' </summary>
    Public Enum enmComboListKind
        MediaKind           'メディア種類
        DrawKind            '図面種類
        DrawScale           '縮尺内容
        DrawConstKind       '図面内容
        MaterialBKind1
        MaterialBKind2
        MaterialBKind3
        MaterialBKind4
        MaterialBKind5
        MaterialBKind6
        MaterialBKind7
        MaterialBKind8
        MaterialBKind9
        MaterialBKind
        MaterialSKind
        DrawExist
        DrawConstField      ' 図面フィールド
    End Enum

    Public Enum enmListItem
        OrderCode
        ConstIndustry
        ConstKind
        ConstForm
        BusinessKind
    End Enum

    Public Const FILE_LEN As Short = 8      'ファイル名の長さ
    Public Const FILE_EXT As Short = 3      '拡張子の長さ
    ''' <summary>
    ''' These three Short values (0, 1, 2) are the same numbers as KIND_CTL, KIND_MATERIAL and
    ''' KIND_DRAW below, so a bare value does not tell which group it came from.
    ''' </summary>
    Public Const KIND_NEW As Short = 0      '図面追加
    Public Const KIND_UPD As Short = 1      '利用図面の新規（更新）処理
    Public Const KIND_CHK As Short = 2      '図面検査

    ''' <summary>
    ''' Values start at 1, so a variable of this type left at its default holds 0, which matches
    ''' neither member.
    ''' </summary>
    Public Enum enmKikan
        Eizen = 1
        NotEizen = 2
    End Enum

    ''' <summary>
    ''' FILE_KIND_NUM follows the ten kinds and so equals 10, the number of kinds before it; new
    ''' kinds must be inserted above it to keep that true.
    ''' </summary>
    Public Enum enmFileKind As Integer
        FILE_PLAN           ' 施工計画書
        FILE_SCHEDULE       ' 工程表
        FILE_MEET           ' 打合せ簿
        FILE_MATERIAL       ' 機材関係資料
        FILE_PROCESS        ' 施工関係資料
        FILE_INSPECT        ' 検査関係資料
        FILE_SALVAGE        ' 発生材関係資料
        FILE_MAINT          ' 保全関係資料
        FILE_OTHRS          ' その他資料
        FILE_REPORT         ' 報告書類
        FILE_KIND_NUM
    End Enum

    Public Enum enmMode
        Create  ' 作成モード
        Edit    ' 編集モード
        Check   ' 検査モード
    End Enum

    ''' <summary>
    ''' Zero means success; the Validate methods treat any other code as a failure for the field.
    ''' </summary>
    Public Const CHK_OK As Short = 0           'OK
    Public Const CHK_NON_WRT As Short = 1      '必須入力になっているが、記述がないため、検査NG
    Public Const CHK_NOT_USE As Short = 2      '定められた文字以外が使用されており、検査NG
    Public Const CHK_OVR_DATA As Short = 3     '文字制限数を超えているため、検査NG
    Public Const CHK_NON_FILE As Short = 4     '定められたファイルが１つもないため、検査NG
    Public Const CHK_NON_LLF As Short = 5     'LAYERL_S.PDFが格納されていない。

    ''' <summary>
    ''' CHK_NON_LLF (5) has no VAL_ alias.
    ''' </summary>
    Public Const VAL_NO_ERROR As Short = CHK_OK
    Public Const VAL_NONWRITE_ERROR As Short = CHK_NON_WRT
    Public Const VAL_NOTUSEDCHAR_ERROR As Short = CHK_NOT_USE
    Public Const VAL_OVERLENGTH_ERROR As Short = CHK_OVR_DATA
    Public Const VAL_NOTFOUND_ERROR As Short = CHK_NON_FILE

    Public Const LAYERLISTFILE_NAME As String = "LAYERL_S.PDF"

    ''' <summary>
    ''' FOLD_NEW is 1 and FOLD_OK is 0, the reverse of their listing order.
    ''' </summary>
    Public Const FOLD_NEW As Short = 1      '「その他資料」IMPORT時、全てのファイル名が正しい場合
    Public Const FOLD_OK As Short = 0       'それ以外

    Public Enum enumOtherType
        koji
        gyomu
        draw
        rep
    End Enum

    ''' <summary>
    ''' The VB upper bound of 10 gives 11 elements, indexed 0 to 10. This field is not Shared, so
    ''' each ComData instance has its own array, as it does its own ChkXmlAllFlg.
    ''' </summary>
    Public FoldMojiChk(10) As String        'フォルダ文字チェック用

    Public Const KIND_CTL As Short = 0      '管理（工事書類）
    Public Const KIND_MATERIAL As Short = 1 '材料
    Public Const KIND_DRAW As Short = 2     '図面リスト
    Public ChkXmlAllFlg As Boolean

#Region "ファイル定数"
    Public Const FOLDER_NAME_DRAWING As String = "図面フォルダ"
    Public Const FOLDER_NAME_REPORT As String = "資料フォルダ"
    Public Const FOLDER_NAME_EDRAWING As String = "完成図フォルダ"
    Public Const FOLDER_NAME_PLAN As String = "施工計画書フォルダ"
    Public Const FOLDER_NAME_DTDSCHEDULE As String = "工程表フォルダ"
    Public Const FOLDER_NAME_MEET As String = "打合せ簿フォルダ"
    Public Const FOLDER_NAME_MATERIAL As String = "機材関係資料フォルダ"
    Public Const FOLDER_NAME_PROCESS As String = "施工関係資料フォルダ"
    Public Const FOLDER_NAME_INSPECT As String = "検査関係資料フォルダ"
    Public Const FOLDER_NAME_SALVAGE As String = "発生材関係資料フォルダ"
    Public Const FOLDER_NAME_MAINT As String = "保全関係資料フォルダ"
    Public Const FOLDER_NAME_OTHER As String = "その他資料フォルダ"
#End Region

#Region "ファイル保存用フォルダ設定"

#End Region

#Region "iniファイルのキー"
    'iniファイル定数
    Public Const csIniFile As String = "CalsEC.ini"
    ''' <summary>
    ''' Each INI_KEY_PATH_* key is read under the INI_SEC_PATH section, and each INI_KEY_PARAM_* key
    ''' under INI_SEC_PARAM.
    ''' </summary>
    Public Const INI_SEC_PATH As String = "Path"            '読込み/保存フォルダ等
    Public Const INI_KEY_PATH_DTD As String = "DTD"             'DTDのパス
    Public Const INI_KEY_PATH_LASTOPEN As String = "LastOpen"    '最後に読込んだファイルのフォルダ
    Public Const INI_KEY_PATH_LASTFILEOPEN As String = "LastFileOpen"    '最後に読込んだファイルのフォルダ
    Public Const INI_SEC_PARAM As String = "Param"          'パラメータ
    Public Const INI_KEY_PARAM_ORDERCODE As String = "OrderCode"  '発注者コード
    Public Const INI_KEY_PARAM_ORDERNAME As String = "OrderName"  '発注者名
    Public Const INI_KEY_PARAM_CONTRACTORCODE = "ContractorCode"  '受注者コード
    Public Const INI_KEY_PARAM_CONTRACTORNAME = "ContractorName"  '受注者名
    'PDF関連
    Public Const csPdfIni As String = "PdfSearch.ini"   'ファイル名
    Public Const INI_KEY_PATH_PDF As String = "PDFFile"

    Public Const TAB_KOJI As String = "工事情報"
    Public Const TAB_GYOMU As String = "業務情報"
    Public Const TAB_SHISETSU As String = "施設情報"
    Public Const TAB_ZUMEN As String = "図面情報"
    Public Const TAB_ZUMEN_ORG As String = "図面オリジナル情報"
    Public Const TAB_SHIRYO As String = "資料情報"
    Public Const TAB_SHIRYO_ORG As String = "資料オリジナル情報"

    Public Const gcsAplTitle As String = "電子成果品作成支援・検査"
    Public Const gcsGyomuTitle As String = "業務管理ファイル作成簡易システム"
    Public Const gcsReportTitle As String = "資料管理ファイル作成簡易システム"
    Public Const gcsOriginalTitle As String = "資料オリジナルファイル情報"
    Public Const gcsEndTitle As String = "終了確認"
    Public Const gcsDelTitle As String = "削除確認"
    Public Const gcsAppendTitle As String = "登録確認"
    Public Const gcsUpdateTitle As String = "更新確認"

    'ｆｌ.xmlの読込み時のエラーメッセージ
    Public Const gcsMsgOvrRead As String = "以下の項目の要素数が制限を超えました。" & vbCrLf
    '項目（<項目名>  ）　→　数定数（範囲:ｘｘｘ）の順
    Public Const gciShisetuStr As String = "<施設情報> "
    ''' <summary>
    ''' Each *Str label is followed by its *Num limit, except the drawing original-file label, which
    ''' has no number of its own.
    ''' </summary>
    Public Const gciShisetuNum As Short = 1000
    Public Const gciKentikuStr As String = "<建築物情報> "
    Public Const gciKentikuNum As Short = 100
    Public Const gciReportInfStr As String = "<資料情報> "
    Public Const gciReportInfNum As Short = 1000
    Public Const gciOriginalStr As String = "<資料オリジナルファイル情報> "
    Public Const gciOriginalNum As Short = 100
    Public Const gciDrawInfStr As String = "<図面情報> "
    Public Const gciDrawOriStr As String = "<図面オリジナルファイル情報> "
    Public Const gciDrawInfNum As Short = 1000
    Public Const gciReservedStr As String = "<予備>"
    Public Const gciReservedNum As Short = 100

    ''' <summary>
    ''' These values (0, 1) differ from enmKikan (Eizen = 1, NotEizen = 2), so the two must not be
    ''' compared with each other.
    ''' </summary>
    Public Const EIZEN As Integer = 0
    Public Const KENCHIKU As Integer = 1

    Public Const PDF_EIZEN_YOURYOU As String = "営繕工事電子納品要領（令和３年改定）.pdf"
    Public Const PDF_EIZEN_GUIDELINE As String = "官庁営繕事業に係る電子納品運用ガイドライン【営繕工事編】（令和４年改定）.pdf"
    Public Const PDF_EIGAI_YOURYOU As String = "建築設計業務等電子納品要領（令和３年改定）.pdf"
    Public Const PDF_EIGAI_GUIDELINE As String = "官庁営繕事業に係る電子納品運用ガイドライン【営繕業務編】（令和４年改定）.pdf"

    'Color定数
    Public Shared ReadOnly VAL_COLOR_SYSTEM As Color = SystemColors.Window   'システム色（ウィンドウの色と同じ白色）
    Public Shared ReadOnly VAL_COLOR_ERROR As Color = Color.Magenta       'エラー背景色
    Public Shared ReadOnly VAL_COLOR_ERR1 As Color = Color.Red '必須・未入力
    Public Shared ReadOnly VAL_COLOR_ERR2 As Color = Color.DarkOrange '使用不可文字があります 
    Public Shared ReadOnly VAL_COLOR_ERR3 As Color = Color.Magenta    '桁数が超えています
    Public Shared ReadOnly VAL_COLOR_ERR4 As Color = Color.Blue    '未入力文字列

#End Region

End Class

Public Class ComConst
    ''' <summary>
    ''' Validation.CheckValueの戻り値（ComData.CHK_*と同じ値）
    ''' </summary>
    Public Enum RCODE As Short
        ''' <summary>
        ''' Each value is taken from the matching CHK_* constant, so a check result cast to RCODE
        ''' equals the same ComData code; CHK_NON_FILE and CHK_NON_LLF have no member.
        ''' </summary>
        SUCCESS = ComData.CHK_OK
        NOVALUE = ComData.CHK_NON_WRT
        DATANG = ComData.CHK_NOT_USE
        LENGTH = ComData.CHK_OVR_DATA
    End Enum
End Class
