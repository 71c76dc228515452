' Stand-in for GrapeCity.Win.ElTabelle.SheetData (the commercial ElTabelle grid's saved sheet
' layout, which its form designer keeps in the form's .resx as "<name>.Data"). Here a layout is
' plain text that a TypeConverter reads, one setting a line:
'     MaxRows=1              rows the sheet starts with
'     RowHeight=18           height of each row
'     HeaderHeight=20        height of the column header (all its lines together)
'     EditType=ReadOnly      Normal, OneClick or ReadOnly
'     Column=60;Locked;項目CD
' A Column line gives the width, the flags (Hidden, Locked, or - for none; joined by ,) and the
' header text, whose header rows are separated by |. Columns come in order from column 0.
Imports System.ComponentModel
Imports System.Globalization

Namespace GrapeCity.Win.ElTabelle

    <TypeConverter(GetType(SheetDataConverter))>
    Public Class SheetData

        Friend Class ColumnData
            Friend Width As Integer = 80
            Friend Hidden As Boolean
            Friend Locked As Boolean
            Friend Captions As String() = {""}
        End Class

        Friend MaxRows As Integer = 0
        Friend RowHeight As Integer = 18
        Friend HeaderHeight As Integer = 20
        Friend EditType As EditType = EditType.Normal
        Friend ReadOnly Columns As New List(Of ColumnData)
        Private ReadOnly mText As String

        Public Sub New(ByVal text As String)
            mText = If(text, "")
            For Each strLine As String In mText.Replace(vbCr, "").Split(ControlChars.Lf)
                Dim intEq As Integer = strLine.IndexOf("="c)
                If intEq <= 0 Then Continue For
                Dim strKey As String = strLine.Substring(0, intEq).Trim
                Dim strValue As String = strLine.Substring(intEq + 1).Trim
                Select Case strKey
                    Case "MaxRows"
                        MaxRows = Integer.Parse(strValue, CultureInfo.InvariantCulture)
                    Case "RowHeight"
                        RowHeight = Integer.Parse(strValue, CultureInfo.InvariantCulture)
                    Case "HeaderHeight"
                        HeaderHeight = Integer.Parse(strValue, CultureInfo.InvariantCulture)
                    Case "EditType"
                        EditType = CType([Enum].Parse(GetType(EditType), strValue), EditType)
                    Case "Column"
                        Dim astrPart As String() = strValue.Split(New Char() {";"c}, 3)
                        Dim objColumn As New ColumnData
                        objColumn.Width = Integer.Parse(astrPart(0).Trim, CultureInfo.InvariantCulture)
                        If astrPart.Length > 1 Then
                            For Each strFlag As String In astrPart(1).Split(","c)
                                Select Case strFlag.Trim
                                    Case "Hidden"
                                        objColumn.Hidden = True
                                    Case "Locked"
                                        objColumn.Locked = True
                                    Case "-", ""
                                    Case Else
                                        Throw New FormatException("Unknown column flag: " & strFlag)
                                End Select
                            Next
                        End If
                        If astrPart.Length > 2 Then
                            objColumn.Captions = astrPart(2).Split("|"c)
                        End If
                        Columns.Add(objColumn)
                    Case Else
                        Throw New FormatException("Unknown sheet setting: " & strKey)
                End Select
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return mText
        End Function
    End Class

    ''' <summary>Reads a SheetData from its text (the form of the .resx entries).</summary>
    Public Class SheetDataConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
            If TypeOf value Is String Then
                Return New SheetData(DirectCast(value, String))
            End If
            Return MyBase.ConvertFrom(context, culture, value)
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
            If destinationType Is GetType(String) AndAlso TypeOf value Is SheetData Then
                Return value.ToString
            End If
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class

End Namespace
