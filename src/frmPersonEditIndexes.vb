Option Strict On
Option Explicit On

Partial Public Class frm名簿データ個別更新

    ''' <summary>
    ''' Slots of mData / objSetData read by this screen (the layout of IdxDat and genums.PersonEnumsItems).
    ''' The pay slots are the amounts (定額給付額V, 子育て給付額V), the split flags the decline flags.
    ''' </summary>
    Private Const FC_個人番号 As Integer = 0
    Private Const FC_住定事由コード As Integer = 20
    Private Const FC_消除事由コード As Integer = 24
    Private Const FC_定額給付額区分コード As Integer = 42
    Private Const FC_定額給付額分割対象 As Integer = 44
    Private Const FC_子育て給付金区分コード As Integer = 48
    Private Const FC_子育て給付金分割対象 As Integer = 49

    ''' <summary>
    ''' Columns of mInfo (one row per mode, the layout of IdxInf): exists, pay sum unlocked,
    ''' accepted, representative, household count and total, and the per-member arrays.
    ''' </summary>
    Private Const FI_対象 As Integer = 0
    Private Const FI_対象者選択可能 As Integer = 1
    Private Const FI_作業対象者 As Integer = 2
    Private Const FI_対象者 As Integer = 3
    Private Const FI_世帯_対象者数 As Integer = 6
    Private Const FI_世帯_給付額 As Integer = 7
    Private Const FI_分割_最大分割数 As Integer = 11
    Private Const FI_分割_対象者No As Integer = 12
    Private Const FI_分割_定額給付額区分コード As Integer = 13
    Private Const FI_分割_分割対象 As Integer = 14
    Private Const FI_分割_有効 As Integer = 15
    Private Const FI_項目数 As Integer = 16

End Class
