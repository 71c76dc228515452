' Copies the shared benefit records into a form-local list for printing, and issues
' registered-mail numbers one after another. GetPrintData2 fills dKyuufuData and sets pRecordCount
' from it. CountUp書留番号 builds each number from headerNum, minSequence and the last number in
' max書留番号, which it then overwrites. calcCheckDigit must be assigned before it is called.
Option Strict Off
Option Explicit On
Partial Public Class frm交付決定書印刷
	Inherits frm受付系画面ベース
	Protected mstrエラー内容 As String
    Private dKyuufuData As New List(Of KYUUFU_DATA)
    Private max書留番号 As String
    Private headerNum As Long
    Private minSequence As Integer
    Private calcCheckDigit As Func(Of Long, Integer)
    Private Function GetPrintData2() As Boolean
        GetPrintData2 = False
        mstrエラー内容 = String.Empty

        Dim idx As Integer

        Dim pSelDMPrinID As Integer = -1

        ' Cleared first so a repeated call does not append to the previous run's records.
        dKyuufuData.Clear()

        For idx = 0 To UBound(mdlACPrin.pKyuufuData, 1)
            Dim d As New KYUUFU_DATA
            d.種別コード = mdlACPrin.pKyuufuData(idx).種別コード
            d.国籍区分 = mdlACPrin.pKyuufuData(idx).国籍区分
            d.世帯コード = mdlACPrin.pKyuufuData(idx).世帯コード
            d.代表者番号 = mdlACPrin.pKyuufuData(idx).代表者番号
            d.支給番号 = mdlACPrin.pKyuufuData(idx).支給番号
            d.給付額計 = mdlACPrin.pKyuufuData(idx).給付額計
            d.振込み日 = mdlACPrin.pKyuufuData(idx).振込み日
            d.振込予定日 = mdlACPrin.pKyuufuData(idx).振込予定日
            d.審査日 = mdlACPrin.pKyuufuData(idx).審査日
            d.支給方法区分 = mdlACPrin.pKyuufuData(idx).支給方法区分
            d.金融機関名 = mdlACPrin.pKyuufuData(idx).金融機関名
            d.支店名 = mdlACPrin.pKyuufuData(idx).支店名
            d.口座種類コード = mdlACPrin.pKyuufuData(idx).口座種類コード
            d.口座番号 = mdlACPrin.pKyuufuData(idx).口座番号
            d.口座名義人カナ = mdlACPrin.pKyuufuData(idx).口座名義人カナ
            d.氏名 = mdlACPrin.pKyuufuData(idx).氏名
            ' The mailing name starts out as the person's own name.
            d.送付先氏名 = mdlACPrin.pKyuufuData(idx).氏名
            d.生年月日 = mdlACPrin.pKyuufuData(idx).生年月日
            d.続柄コード = mdlACPrin.pKyuufuData(idx).続柄コード
            d.続柄名 = mdlACPrin.pKyuufuData(idx).続柄名
            d.郵便番号 = mdlACPrin.pKyuufuData(idx).郵便番号
            d.住所１ = mdlACPrin.pKyuufuData(idx).住所１
            d.住所２ = mdlACPrin.pKyuufuData(idx).住所２
            d.給付額区分 = mdlACPrin.pKyuufuData(idx).給付額区分
            d.辞退フラグ = mdlACPrin.pKyuufuData(idx).辞退フラグ
            dKyuufuData.Add(d)
        Next

        ' This holds the last index, not the count, so an empty list gives -1.
        pRecordCount = dKyuufuData.Count - 1
        GetPrintData2 = True
    End Function
    Private Function CountUp書留番号() As String
        Dim c As Integer
        ' The first call uses minSequence. After that, for example, "00012000349" gives "00034",
        ' so newSeq is 35.
        Dim newSeq As Integer = If(String.IsNullOrEmpty(max書留番号), minSequence, Integer.Parse(max書留番号.Substring(5, 5)) + 1)
        ' The check digit is taken over header and sequence together, e.g. 12 and 35 give 1200035.
        c = calcCheckDigit(headerNum * 100000L + newSeq)
        max書留番号 = String.Format("{0:00000}{1:00000}{2:0}", headerNum, newSeq, c)
        Return max書留番号
    End Function
End Class
