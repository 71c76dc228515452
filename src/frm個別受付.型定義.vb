' Declares the nested types the individual reception form uses: a holder for the values to copy,
' enums for progress dates, search kinds, family columns, form states and function keys, and the
' routine that paints a function button for the current view.
Option Strict On
Imports GrapeCity.Win.BaseGrid
Imports System.Globalization.DateTimeFormatInfo
Imports System.Globalization.CultureInfo
Imports System.Data.SqlDbType

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

#Region "型定義"

    '添付のコピー対象項目
    Protected Class UpdateAcceptData
        Public 受付日D As Date = Nothing
        Public 返戻理由S As String = Nothing
        Public 審査結果I As InspectResultCode = InspectResultCode.None
        Public 不備理由S As String = Nothing
        Public 口座情報S() As String = Nothing
        Public 振込結果I As TransferResultCode = TransferResultCode.None
        Public 障害理由S As String = Nothing
        Public 返金理由S As String = Nothing
        Public 組戻理由S As String = Nothing
        Public 給付辞退B() As Boolean = Nothing
        Public 返金対象B() As Boolean = Nothing
    End Class

    ''' <summary>
    ''' Members take the values 0 to 17 in declared order, so inserting one shifts every later
    ''' value.
    ''' </summary>
    Public Enum ProgressDateRow
        発送日
        返戻日
        再発送日
        受付日
        審査日
        審査中設定日
        口座情報登録日
        支給通知書発送日
        振込み予定日
        振込み日
        辞退日
        返金対象登録日
        返金依頼書発送日
        返金口座登録日
        返金データ作成日
        返金日
        返金受領書発送日
        応援券発送日
    End Enum

    Private Enum SearchKind
        KeyBarCode
        KeyPersonName
        KeyPersonNo
        KeyParameter
    End Enum

    ''' <summary>
    ''' Values run from 0 for 状況C to 11 for 加算対象C in declared order.
    ''' </summary>
    Private Enum FamilyCol
        状況C
        漢字氏名C
        続柄C
        性別C
        年齢C
        生年月日C
        給付額C
        個人番号C
        消除事由C
        カナ氏名C
        住民区分C
        加算対象C
    End Enum

    ''' <summary>
    ''' States are compared with &gt;= and &lt;, so the order matters: Editing and every later state
    ''' mean a record is loaded, Shown and Edited mean it is on screen, and the search history
    ''' records from DetailPreviewMode (= Shown) on.
    ''' </summary>
    Public Enum FormState
        UnInitialized
        SearchWait
        [Readonly]
        Editing
        Setting
        Shown
        Edited
        ''' <summary>
        ''' This is another name for Shown (value 5), so comparing against either gives the same
        ''' result; Edited (6) is the only later state.
        ''' </summary>
        DetailPreviewMode = Shown
    End Enum

#End Region

#Region "定数・フィールド"
    Partial Protected Class FunctionObject


        Private Sub setView()
            ' mUsable, mText and mEnabled are all read at mViewIndex, so each needs an element at
            ' that index.
            If mUsable(mViewIndex) Then
                mButton.BackgroundImage = mButtonImageUsable
                mLabel.BackgroundImage = mLabelImageUsable
            Else
                mButton.BackgroundImage = mButtonImageUnusable
                mLabel.BackgroundImage = mLabelImageUnusable
            End If
            mButton.Text = mText(mViewIndex)
            ' The button can be clicked only when both flags are True; an unusable button stays
            ' disabled even if it is enabled.
            mButton.Enabled = mUsable(mViewIndex) And mEnabled(mViewIndex)
        End Sub

    End Class

    ''' <summary>
    ''' F01 is 0 and F12 is 11, so each value is the key number minus one.
    ''' </summary>
    Protected Enum FunctionIdx
        F01
        F02
        F03
        F04
        F05
        F06
        F07
        F08
        F09
        F10
        F11
        F12
    End Enum

#End Region

End Class
