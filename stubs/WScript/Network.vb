' Stand-in for the Windows Script Host's WScript.Network object, a COM object that is not to be had
' here (Mono activates no COM class: Type.GetTypeFromProgID throws). src/mdlACPrin.vb
' (SetDefaultPrinter2) makes a printer the default printer through it when WMI did not; it finds
' this class by its full name, which is the ProgID. Only SetDefaultPrinter is stood in for: it makes
' the printer the default printer of the print stand-in (Printer.Printers in stubs/Printer) and, as
' WScript does, fails for a name that is no printer.
Imports System.Runtime.InteropServices
Imports Printer

Namespace WScript

    <ComVisible(True), ProgId("WScript.Network")>
    Public Class Network

        Public Sub SetDefaultPrinter(ByVal printerName As String)
            If Not Printers.Names().Contains(printerName) Then
                Throw New ArgumentException("指定されたプリンタはありません: " & printerName)
            End If
            Printers.DefaultPrinter = printerName
        End Sub

    End Class

End Namespace
