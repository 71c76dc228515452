''' <summary>
''' Reads and writes the program's settings in kyuufu.ini in the executable's folder, through
''' GetPrivateProfileString and WritePrivateProfileString from mdlAPI. The constructor fixes the
''' path. 取得 checks that the file exists and then fills the fields from the 詳細設定, DB, Import and
''' Layout sections; it returns False, with a message in エラー内容, only when the file is missing. 出力
''' writes one 詳細設定 entry chosen by 項目enum and updates the matching field only after the write
''' succeeds, so the field and the file agree. DB_DatabaseJ reads mdlメイン.gSystemMode on every access
''' to choose between two database names.
''' </summary>
Public Class CIni情報

    ''' <summary>
    ''' 取得 and 出力 spell these key names again as literals, so a key renamed here must also be
    ''' renamed there.
    ''' </summary>
    Public Structure str画像受付
        ''' <summary>
        ''' Equal to SectionSyousai, so the image folder keys sit in the same 詳細設定 section as the
        ''' general entries.
        ''' </summary>
        Friend Const Section画像受付 As String = "詳細設定"
        Friend Const Entry元画像フォルダ As String = "画像受付_元画像フォルダ"
        Friend Const Entry名前変更済フォルダ As String = "画像受付_名前変更済フォルダ"
        Friend Const Entry単一ページフォルダ As String = "画像受付_単一ページ画像フォルダ"
        Friend Const Entry受付済フォルダ As String = "画像受付_受付済フォルダ"

        Friend 元画像 As String
        Friend 名前変更済 As String
        Friend 単一ページ As String
        Friend 受付済 As String
    End Structure

    Friend DefaultPrint As String       'デフォルトプリント
    Friend DefaultFileSave As String    'デフォルトファイルセーブ
    Friend ExcelFolder As String        'ExcelFolder

    Friend 端末名称 As String           '端末名称
    Friend 受付場所 As String           '受付場所
    Friend ユーザーID As String         'ユーザーID
    Friend 動作モード As String          '動作モード
    Friend 市情報 As String             '市情報
    ''' <summary>
    ''' Integer.MinValue when the key is missing or empty, and 0 when the text is not a number.
    ''' </summary>
    Friend 給付情報全更新単位件数 As Integer    '給付情報全更新単位件数
    Friend 起動種別 As Integer
    ''' <summary>
    ''' Only an exact "0" makes this False; a missing key, "1" or any other text leaves it True.
    ''' </summary>
    Friend 基盤連携 As Boolean
    Friend 動作種別名称1 As String
    Friend 動作種別名称2 As String
    Friend 動作種別帳票印字名1 As String
    Friend 動作種別帳票印字名2 As String

    Friend 帳票ファイル保存フォルダ As String
    Friend ホストデータ取込先フォルダ As String

    ''' <summary>
    ''' A Structure held in a field, so 取得 and 出力 assign its members in place.
    ''' </summary>
    Friend 画像受付 As str画像受付

    Friend DB_Server As String
    Friend DB_DatabaseU As String
    Private mDB_DatabaseJ As String
    Private mDB_DatabaseJK As String
    ''' <summary>
    ''' Returns the JK name while gSystemMode is オンライン許可 and the J name otherwise; DB_DatabaseJR
    ''' always gives J and DB_DatabaseJK always gives JK.
    ''' </summary>
    Public ReadOnly Property DB_DatabaseJ As String
        Get
            If mdlメイン.gSystemMode = EnumSystemAllowable.オンライン許可 Then
                Return mDB_DatabaseJK
            Else
                Return mDB_DatabaseJ
            End If
        End Get
    End Property
    Public ReadOnly Property DB_DatabaseJR As String
        Get
            Return mDB_DatabaseJ
        End Get
    End Property
    Public ReadOnly Property DB_DatabaseJK As String
        Get
            Return mDB_DatabaseJK
        End Get
    End Property
    Friend DB_DatabaseM As String
    Friend DB_DatabaseRQ As String
    Friend DB_User As String
    Friend DB_Password As String
    Friend DB_DataFolder As String
    Friend DB_BackupFolder As String

    Friend Import_EXE_Kijitsu As String
    Friend Import_EXE_MeiboKanri As String
    Friend Import_LogOutput As String
    Friend Import_Compulsory As String
    ''' <summary>
    ''' Values expected in Import_Compulsory; 取得 stores the raw text without checking it against
    ''' them.
    ''' </summary>
    Friend Const Import_Compulsory_無視 As String = "1"
    Friend Const Import_Compulsory_強制登録 As String = "2"

    Friend Layout_Page As String

    ''' <summary>
    ''' Only these entries can be written by 出力; the DB, Import and Layout keys and the numeric and
    ''' boolean settings have no member.
    ''' </summary>
    Friend Enum 項目enum As Integer
        DefaultPrint
        DefaultFileSave
        ExcelFolder

        市情報
        帳票ファイル保存フォルダ
        ホストデータ取込先フォルダ

        端末名称
        受付場所
        ユーザーID
        動作モード

        画像受付_元画像
        画像受付_名前変更済
        画像受付_単一ページ
        画像受付_受付済

    End Enum

    'entry名・・・ini の左辺
    Const SectionSyousai As String = "詳細設定"
    Const EntryDefaultPrint As String = "DefaultPrint"
    Const EntryDefaultFileSave As String = "DefaultFileSave"
    Const EntryExcelFolder As String = "ExcelFolder"

    Const Entry端末名称 As String = "端末名称"
    Const Entry受付場所 As String = "受付場所"
    Const EntryユーザーID As String = "ユーザーID"
    Const Entry動作モード As String = "動作モード"
    Const Entry市情報 As String = "市情報"
    Const Entry給付情報全更新単位件数 As String = "給付情報全更新単位件数"
    Const Entry起動種別 As String = "起動種別"
    Const Entry基盤連携 As String = "基盤連携"
    Const Entry動作種別名称1 As String = "動作種別名称1"
    Const Entry動作種別名称2 As String = "動作種別名称2"
    Const Entry動作種別帳票印字名1 As String = "動作種別帳票印字名1"
    Const Entry動作種別帳票印字名2 As String = "動作種別帳票印字名2"

    Const Entry帳票ファイル保存フォルダ As String = "帳票ファイル保存フォルダ"
    Const Entryホストデータ取込先フォルダ As String = "ホストデータ取込先フォルダ"

    Const SectionDB As String = "DB"
    Const EntryDB_Server As String = "Server"
    Const EntryDB_DatabaseU As String = "DatabaseU"
    Const EntryDB_DatabaseJ As String = "DatabaseJ"
    Const EntryDB_DatabaseJK As String = "DatabaseJK"
    Const EntryDB_DatabaseM As String = "DatabaseM"
    Const EntryDB_DatabaseRQ As String = "DatabaseRQ"
    Const EntryDB_User As String = "User"
    Const EntryDB_Password As String = "Password"
    Const EntryDB_DataFolder As String = "DataFolder"
    Const EntryDB_BackupFolder As String = "BackupFolder"

    Const SectionImport As String = "Import"
    Const EntryImport_EXE_Kijitsu As String = "EXE_Kijitsu"
    Const EntryImport_EXE_MeiboKanri As String = "EXE_MeiboKanri"
    Const EntryImport_LogOutput As String = "LogOutput"
    Const EntryImport_Compulsory As String = "Compulsory"
    Const SectionLayout As String = "Layout"
    Const EntryLayout_Page As String = "Page"

    ''' <summary>
    ''' Full path set once by the constructor and used by every read and write.
    ''' </summary>
    Private mstrIni As String
    Private mstrエラー内容 As String


    Public ReadOnly Property エラー内容() As String
        Get
            エラー内容 = mstrエラー内容
        End Get
    End Property

    Friend Function 取得() As Boolean

        取得 = False
        ' A missing file is the only failure; a key absent from an existing file just yields "".
        If My.Computer.FileSystem.FileExists(mstrIni) = False Then
            mstrエラー内容 = mstrIni & "が見つかりません。"
        Else
            Dim strSection As String
            Dim strEntry As String
            Dim strValue As String

            'Syousaiから取得するentry
            strSection = SectionSyousai
            strEntry = EntryDefaultPrint
            DefaultPrint = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDefaultFileSave
            DefaultFileSave = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryExcelFolder
            ExcelFolder = GetPrivateIni(mstrIni, strSection, strEntry)

            strEntry = Entry端末名称
            端末名称 = GetPrivateIni(mstrIni, strSection, strEntry)

            strEntry = Entry受付場所
            受付場所 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryユーザーID
            ユーザーID = GetPrivateIni(mstrIni, strSection, strEntry)


            strEntry = Entry動作モード
            動作モード = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = Entry市情報
            市情報 = GetPrivateIni(mstrIni, strSection, strEntry)

            strEntry = Entry給付情報全更新単位件数
            給付情報全更新単位件数 = Integer.MinValue
            strValue = GetPrivateIni(mstrIni, strSection, strEntry)
            If Not String.IsNullOrEmpty(strValue) Then
                ' On text such as "abc" TryParse fails and sets the target to 0, replacing the
                ' preset value.
                Integer.TryParse(strValue, 給付情報全更新単位件数)
            End If

            strEntry = Entry起動種別
            起動種別 = mdlConstant.EnumPC起動.取扱い設定なし
            strValue = GetPrivateIni(mstrIni, strSection, strEntry)
            If Not String.IsNullOrEmpty(strValue) Then
                ' As above, non-numeric text leaves 0 rather than 取扱い設定なし.
                Integer.TryParse(strValue, 起動種別)
            End If
            strEntry = Entry基盤連携
            基盤連携 = True
            strValue = GetPrivateIni(mstrIni, strSection, strEntry)
            If Not String.IsNullOrEmpty(strValue) Then
                基盤連携 = (strValue <> "0")
            End If
            strEntry = Entry動作種別名称1
            動作種別名称1 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = Entry動作種別名称2
            動作種別名称2 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = Entry動作種別帳票印字名1
            動作種別帳票印字名1 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = Entry動作種別帳票印字名2
            動作種別帳票印字名2 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = Entry帳票ファイル保存フォルダ
            帳票ファイル保存フォルダ = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = Entryホストデータ取込先フォルダ
            ホストデータ取込先フォルダ = GetPrivateIni(mstrIni, strSection, strEntry)

            ' Same section as before; the image folder keys are also read from 詳細設定.
            strSection = SectionSyousai
            strEntry = "画像受付_元画像フォルダ"
            画像受付.元画像 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = "画像受付_名前変更済フォルダ"
            画像受付.名前変更済 = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = "画像受付_単一ページ画像フォルダ"
            画像受付.単一ページ = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = "画像受付_受付済フォルダ"
            画像受付.受付済 = GetPrivateIni(mstrIni, strSection, strEntry)

            'DBから取得するentry
            strSection = SectionDB
            strEntry = EntryDB_Server
            DB_Server = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_DatabaseU
            DB_DatabaseU = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_DatabaseJ
            mDB_DatabaseJ = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_DatabaseJK
            mDB_DatabaseJK = GetPrivateIni(mstrIni, strSection, strEntry)
            ' Example: DatabaseJ=X with DatabaseJK empty stores X in both fields, so DB_DatabaseJ
            ' returns X in either mode.
            If String.IsNullOrEmpty(mDB_DatabaseJK) Then
                mDB_DatabaseJK = mDB_DatabaseJ
            End If
            strEntry = EntryDB_DatabaseM
            DB_DatabaseM = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_DatabaseRQ
            DB_DatabaseRQ = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_User
            DB_User = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_Password
            DB_Password = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_DataFolder
            DB_DataFolder = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryDB_BackupFolder
            DB_BackupFolder = GetPrivateIni(mstrIni, strSection, strEntry)

            strSection = SectionImport
            strEntry = EntryImport_EXE_Kijitsu
            Import_EXE_Kijitsu = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryImport_EXE_MeiboKanri
            Import_EXE_MeiboKanri = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryImport_LogOutput
            Import_LogOutput = GetPrivateIni(mstrIni, strSection, strEntry)
            strEntry = EntryImport_Compulsory
            Import_Compulsory = GetPrivateIni(mstrIni, strSection, strEntry)

            strSection = SectionLayout
            strEntry = EntryLayout_Page
            Layout_Page = GetPrivateIni(mstrIni, strSection, strEntry)

            取得 = True
        End If
    End Function

    Friend Function 出力(ByVal enm出力項目 As 項目enum, ByVal str出力値 As String) As Boolean
        出力 = True

        Dim lngRc As Integer
        Dim strEntry As String = ""
        ' Every Case keeps this section, so all writes go to 詳細設定.
        Dim strSection As String = SectionSyousai

        ' Every 項目enum member has a Case here and in the update below, so a new member needs both.
        Select Case enm出力項目
            Case 項目enum.DefaultPrint : strEntry = EntryDefaultPrint
            Case 項目enum.DefaultFileSave : strEntry = EntryDefaultFileSave
            Case 項目enum.ExcelFolder : strEntry = EntryExcelFolder

            Case 項目enum.端末名称 : strEntry = Entry端末名称
            Case 項目enum.受付場所 : strEntry = Entry受付場所
            Case 項目enum.ユーザーID : strEntry = EntryユーザーID
            Case 項目enum.動作モード : strEntry = Entry動作モード

            Case 項目enum.市情報 : strEntry = Entry市情報
            Case 項目enum.帳票ファイル保存フォルダ : strEntry = Entry帳票ファイル保存フォルダ
            Case 項目enum.ホストデータ取込先フォルダ : strEntry = Entryホストデータ取込先フォルダ

            Case 項目enum.画像受付_元画像
                strSection = SectionSyousai
                strEntry = "画像受付_元画像フォルダ"
            Case 項目enum.画像受付_名前変更済
                strSection = SectionSyousai
                strEntry = "画像受付_名前変更済フォルダ"
            Case 項目enum.画像受付_単一ページ
                strSection = SectionSyousai
                strEntry = "画像受付_単一ページ画像フォルダ"
            Case 項目enum.画像受付_受付済
                strSection = SectionSyousai
                strEntry = "画像受付_受付済フォルダ"
        End Select
        ' WritePrivateProfileString returns nonzero on success and 0 on failure.
        lngRc = WritePrivateIni(mstrIni, strSection, strEntry, str出力値)

        'エラー発生時はFalseを返す
        If lngRc = 0 Then
            出力 = False
            lngRc = mdlAPI.GetLastError()
        Else
            ' The field changes only after the file write has succeeded; on failure it keeps its
            ' old value.
            Select Case enm出力項目
                Case 項目enum.DefaultPrint
                    DefaultPrint = str出力値
                Case 項目enum.DefaultFileSave
                    DefaultFileSave = str出力値
                Case 項目enum.ExcelFolder
                    ExcelFolder = str出力値
                Case 項目enum.端末名称
                    端末名称 = str出力値
                Case 項目enum.受付場所
                    受付場所 = str出力値
                Case 項目enum.ユーザーID
                    ユーザーID = str出力値
                Case 項目enum.動作モード
                    動作モード = str出力値
                Case 項目enum.市情報
                    市情報 = str出力値
                Case 項目enum.帳票ファイル保存フォルダ
                    帳票ファイル保存フォルダ = str出力値
                Case 項目enum.ホストデータ取込先フォルダ
                    ホストデータ取込先フォルダ = str出力値
                Case 項目enum.画像受付_元画像
                    画像受付.元画像 = str出力値
                Case 項目enum.画像受付_名前変更済
                    画像受付.名前変更済 = str出力値
                Case 項目enum.画像受付_単一ページ
                    画像受付.単一ページ = str出力値
                Case 項目enum.画像受付_受付済
                    画像受付.受付済 = str出力値
            End Select
        End If

    End Function

    'iniファイルから取得する関数            
    Private Function GetPrivateIni(ByVal pIniFile As String, ByVal pSection As String, ByVal pEntry As String) As String

        Dim strBuffer As System.Text.StringBuilder
        Dim lngRc As Integer

        ' The 255-character capacity limits the value; the API cuts longer values to fit the
        ' buffer.
        strBuffer = New System.Text.StringBuilder(" ", 255)
        ' A missing key gives the "" default; the text is taken from the buffer, not from lngRc.
        lngRc = mdlAPI.GetPrivateProfileString(pSection, pEntry, "", strBuffer, strBuffer.Capacity, pIniFile)

        ' Surrounding spaces are trimmed, so " abc " in the file reads as "abc".
        GetPrivateIni = Trim(strBuffer.ToString())

    End Function
    'iniファイルに書き込む関数
    Private Function WritePrivateIni(ByVal pIniFile As String,
                                     ByVal pSection As String,
                                     ByVal pEntry As String,
                                     ByVal pValue As String) As Integer
        WritePrivateIni = mdlAPI.WritePrivateProfileString(pSection, pEntry, pValue, pIniFile)

    End Function

    Public Sub New()
        ' Built from the executable's folder, so the working directory does not matter.
        mstrIni = My.Application.Info.DirectoryPath & "\kyuufu.ini"

    End Sub
End Class
