' Stand-in for WMI (System.Management), which Mono does not implement (its searcher throws
' NotImplementedException). The program asks WMI for the printers ("Select * from Win32_Printer"),
' reads each one's Name and makes one the default printer with its method SetDefaultPrinter
' (src/mdlACPrin.vb, SetDefaultPrinter). The printers are those of the print stand-in
' (Printer.Printers in stubs/Printer). Only the class Win32_Printer, its property Name and its method
' SetDefaultPrinter are stood in for.
Imports System.Text.RegularExpressions
Imports Printer

Namespace System.Management

    ''' <summary>Runs a WQL query of the form "SELECT * FROM class".</summary>
    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly mClassName As String

        Public Sub New(ByVal queryString As String)
            Dim m As Match = Regex.Match(queryString, "^\s*select\s+\*\s+from\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then
                Throw New ArgumentException("クエリが無効です: " & queryString)
            End If
            mClassName = m.Groups(1).Value
        End Sub

        ''' <summary>The instances of the class.</summary>
        Public Function [Get]() As ManagementObjectCollection
            If Not String.Equals(mClassName, "Win32_Printer", StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("クラスが無効です: " & mClassName)
            End If
            Dim lst As New List(Of ManagementObject)
            For Each strName As String In Printers.Names()
                lst.Add(New ManagementObject(strName))
            Next
            Return New ManagementObjectCollection(lst)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly mItems As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            mItems = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mItems.GetEnumerator()
        End Function

    End Class

    ''' <summary>An object's properties by name (names ignore case, as in WMI).</summary>
    Public Class ManagementBaseObject

        Protected ReadOnly mProperties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                If Not mProperties.TryGetValue(propertyName, value) Then
                    Throw New InvalidOperationException("プロパティが見つかりません: " & propertyName)
                End If
                Return value
            End Get
        End Property

    End Class

    ''' <summary>One printer (Win32_Printer).</summary>
    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(ByVal printerName As String)
            mProperties("Name") = printerName
        End Sub

        ''' <summary>SetDefaultPrinter makes this printer the default; its returnValue is 0.</summary>
        Public Function InvokeMethod(ByVal methodName As String, ByVal inParameters As ManagementBaseObject, ByVal options As InvokeMethodOptions) As ManagementBaseObject
            If Not String.Equals(methodName, "SetDefaultPrinter", StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("メソッドが見つかりません: " & methodName)
            End If
            Printers.DefaultPrinter = CStr(Me("Name"))
            Return New ReturnValue(0UI)
        End Function

        Private Class ReturnValue
            Inherits ManagementBaseObject

            Public Sub New(ByVal value As UInteger)
                mProperties("returnValue") = value
            End Sub
        End Class

    End Class

    ''' <summary>Options of a method call; the stand-in takes none.</summary>
    Public Class InvokeMethodOptions
    End Class

End Namespace
