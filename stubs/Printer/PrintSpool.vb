' Stand-in for the printer and the print preview window, which this machine lacks. The stand-ins of
' the host programs that print (Excel's PrintOut/PrintPreview, Access's reports) hand what they
' would print to this class, which writes it as a UTF-8 text file into the folder PRINTOUT beside
' the program, where a person can read it. A preview is written the same way, marked in its name.
'
'   PrintSpool.Folder
'       the folder PRINTOUT beside the program (made when missing)
'   PrintSpool.Print(title, preview, text[, document])
'       writes text as "<yyyyMMdd-HHmmss-fff>_<title>[_preview].txt" and, when given, copies the
'       document file that was printed (a workbook, a database) beside it under the same name with
'       its own extension; returns the path of the text file
Imports System.IO
Imports System.Text

Namespace Printer

    Public NotInheritable Class PrintSpool

        Private Sub New()
        End Sub

        ''' <summary>The folder PRINTOUT beside the program; made when it is missing.</summary>
        Public Shared ReadOnly Property Folder As String
            Get
                Dim strFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PRINTOUT")
                Directory.CreateDirectory(strFolder)
                Return strFolder
            End Get
        End Property

        ''' <summary>
        ''' Writes the text that would be printed (or previewed) and a copy of the printed document,
        ''' if one is given; returns the text file's path.
        ''' </summary>
        Public Shared Function Print(ByVal title As String, ByVal preview As Boolean, ByVal text As String,
                                     Optional ByVal document As String = Nothing) As String
            Dim strBase As String = NewBase(title, preview, If(document Is Nothing, "", Path.GetExtension(document)))
            File.WriteAllText(strBase & ".txt", text, New UTF8Encoding(True))
            If document IsNot Nothing Then
                File.Copy(document, strBase & Path.GetExtension(document), True)
            End If
            Return strBase & ".txt"
        End Function

        ' A name that sorts by time and is not yet taken (neither as .txt nor with the document's extension).
        Private Shared Function NewBase(ByVal title As String, ByVal preview As Boolean, ByVal extension As String) As String
            Dim strTitle As String = If(String.IsNullOrEmpty(title), "print", title)
            For Each c As Char In Path.GetInvalidFileNameChars()
                strTitle = strTitle.Replace(c, "_"c)
            Next
            Dim strStart As String = Path.Combine(Folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "_" & strTitle & If(preview, "_preview", ""))
            Dim strBase As String = strStart
            Dim intNo As Integer = 1
            While File.Exists(strBase & ".txt") OrElse (extension <> "" AndAlso File.Exists(strBase & extension))
                intNo += 1
                strBase = strStart & "(" & intNo & ")"
            End While
            Return strBase
        End Function

    End Class

End Namespace
