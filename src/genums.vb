Option Strict On
Option Explicit On

''' <summary>
''' Positions in the data arrays of the person screen (frm名簿データ個別更新): PersonEnumsItems are
''' the slots of mData (76 of them, the same layout as its IdxDat), filled from one row of 個人情報.
''' </summary>
Module genums

    Public Enum PersonEnumsItems As Integer
        EN_PERSON_CODE = 0
        EN_NATIONALITY = 1
        EN_PROVISION_CODE = 2
        EN_漢字_氏名 = 3
        EN_フリ_カナ_Name = 4
        EN_SEX = 5
        EN_BirthDate0 = 6
        EN_Age_years = 7
        EN_続柄CODE = 8
        EN_続柄名称 = 9
        EN_現住所自治体コード = 10
        EN_現住所住所コード = 11
        EN_現住所郵便番号 = 12
        EN_現住所１ = 13
        EN_現住所２ = 14
        EN_電話番号 = 15
        EN_住民_DATE = 16
        EN_住民_RECIEVE_DATE = 17
        EN_住定_DATE = 18
        EN_住定_RECIEVE_DATE = 19
        EN_住定_REASON_CODE = 20
        EN_住定_REASON_CODE_NAME = 21
        EN_消除_DATE = 22
        EN_消除_RECIEVE_DATE = 23
        EN_消除_REASON_CODE = 24
        EN_消除_REASON_CODE_NAME = 25
        EN_異動先_JichitaiCode = 26
        EN_異動先_ADDRESS_CODE = 27
        EN_異動先_POST_NO = 28
        EN_異動先_ADDRESS1 = 29
        EN_異動先_ADDRESS2 = 30
        EN_送付先_JichitaiCode = 31
        EN_送付先_ADDRESS_CODE = 32
        EN_送付先_POST_NO = 33
        EN_送付先_ADDRESS1 = 34
        EN_送付先_ADDRESS2 = 35
        EN_送付先_ATENAME = 36
        EN__通称名_漢字_ = 37
        EN_在留資格 = 38
        EN_在留始期 = 39
        EN_在留終期 = 40
        EN_定額給付額区分 = 41
        EN_定額給付額 = 42
        EN_定額給付リスト区分 = 43
        EN_定額給付辞退フラグ = 44
        EN_定額給付_辞退日 = 45
        EN_BARCODE = 46
        EN_子育て給付金フラグ = 47
        EN_子育て給付額 = 48
        EN_子育て給付辞退フラグ = 49
        EN_子育て給付_辞退日 = 50
        EN_子育てバーコード = 51
        EN_施設入所フラグ = 52
        EN_DVフラグ = 53
        EN_修正日 = 54
        EN_修正理由 = 55
        EN_補正登録フラグ = 56
        EN_加算項目０１ = 57
        EN_加算項目０２ = 58
        EN_加算項目０３ = 59
        EN_加算項目０４ = 60
        EN_加算項目０５ = 61
        EN_加算項目０６ = 62
        EN_加算項目０７ = 63
        EN_加算項目０８ = 64
        EN_加算項目０９ = 65
        EN_加算項目１０ = 66
        EN_加算項目１１ = 67
        EN_加算項目１２ = 68
        EN_加算項目１３ = 69
        EN_加算項目１４ = 70
        EN_その他申請 = 71
        EN_臨時給付返金フラグ = 72
        EN_臨時給付返金日 = 73
        EN_子育て給付返金フラグ = 74
        EN_子育て給付返金日 = 75
    End Enum

    ''' <summary>
    ''' EN_昭和 is the last column of mInfo (IdxInf.所属個人不支給, 16 columns), up to which a failed
    ''' load clears it.
    ''' </summary>
    Public Enum NameEnumsItems As Integer
        EN_昭和 = 15
    End Enum

End Module
