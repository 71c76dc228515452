' Stand-in for the printers installed on this machine: Windows' list of printers and its default
' printer, which WMI (Win32_Printer, see stubs/Management) shows and changes. The printers are the
' names written one a line in printers.txt in the print stand-in's folder (PrintSpool.Folder), or,
' without that file, the one printer "PRINTOUT" (that folder itself). The default printer is kept in
' default-printer.txt there, as Windows keeps it for every program; it is the first printer until one
' is made the default.
'
'   Printers.Names            the printers' names
'   Printers.DefaultPrinter   the default printer's name (setting it writes default-printer.txt)
Imports System.IO
Imports System.Text

Namespace Printer

    Public NotInheritable Class Printers

        Private Sub New()
        End Sub

        Private Shared ReadOnly Property ListFile As String
            Get
                Return Path.Combine(PrintSpool.Folder, "printers.txt")
            End Get
        End Property

        Private Shared ReadOnly Property DefaultFile As String
            Get
                Return Path.Combine(PrintSpool.Folder, "default-printer.txt")
            End Get
        End Property

        ''' <summary>The names of the printers.</summary>
        Public Shared Function Names() As String()
            If Not File.Exists(ListFile) Then Return New String() {"PRINTOUT"}
            Return File.ReadAllLines(ListFile, Encoding.UTF8).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToArray()
        End Function

        ''' <summary>The default printer's name.</summary>
        Public Shared Property DefaultPrinter As String
            Get
                If File.Exists(DefaultFile) Then
                    Dim strName As String = File.ReadAllText(DefaultFile, Encoding.UTF8).Trim()
                    If Names().Contains(strName) Then Return strName
                End If
                Return Names().FirstOrDefault()
            End Get
            Set(ByVal value As String)
                File.WriteAllText(DefaultFile, value, New UTF8Encoding(False))
            End Set
        End Property

    End Class

End Namespace
