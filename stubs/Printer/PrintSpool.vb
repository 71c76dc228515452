' Stand-in for the printer and the print preview window, which this machine lacks. The stand-ins of
' the host programs that print (Excel's PrintOut/PrintPreview, Access's reports) hand what they
' would print to this class, which writes it as a UTF-8 text file into the folder PRINTOUT beside
' the program, where a person can read it. A preview is written the same way, marked in its name.
'
'   PrintSpool.Folder                          the PRINTOUT folder (made on first use)
'   PrintSpool.WriteText(title, preview, text) writes "<time>_<title>[_preview].txt", returns its path
'   PrintSpool.CopyFile(title, preview, path)  copies a document (e.g. the printed workbook) there as
'                                              "<time>_<title>[_preview]<extension>", returns its path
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

        ''' <summary>Writes the text that would be printed (or previewed) and returns the file's path.</summary>
        Public Shared Function WriteText(ByVal title As String, ByVal preview As Boolean, ByVal text As String) As String
            Dim strPath As String = NewPath(title, preview, ".txt")
            File.WriteAllText(strPath, text, New UTF8Encoding(True))
            Return strPath
        End Function

        ''' <summary>Copies the document that would be printed (or previewed) and returns the copy's path.</summary>
        Public Shared Function CopyFile(ByVal title As String, ByVal preview As Boolean, ByVal sourcePath As String) As String
            Dim strPath As String = NewPath(title, preview, Path.GetExtension(sourcePath))
            File.Copy(sourcePath, strPath, True)
            Return strPath
        End Function

        ' A name that sorts by time and does not repeat within one run.
        Private Shared Function NewPath(ByVal title As String, ByVal preview As Boolean, ByVal extension As String) As String
            Dim strTitle As String = If(String.IsNullOrEmpty(title), "print", title)
            For Each c As Char In Path.GetInvalidFileNameChars()
                strTitle = strTitle.Replace(c, "_"c)
            Next
            Dim strBase As String = Path.Combine(Folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "_" & strTitle & If(preview, "_preview", ""))
            Dim strPath As String = strBase & extension
            Dim intNo As Integer = 1
            While File.Exists(strPath)
                intNo += 1
                strPath = strBase & "(" & intNo & ")" & extension
            End While
            Return strPath
        End Function

    End Class

End Namespace
