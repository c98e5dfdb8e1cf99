' Stand-in for EasyConverterLib, the converter's COM library, which no registry serves. It holds
' only the member that GetPages calls, and counts the pages through PDFsharp.
Namespace EasyConverterLib

    Public Class PDF2Word

        ''' <summary>
        ''' Opens the PDF with the password and returns its page count; throws when it cannot.
        ''' </summary>
        Public Function GetNumberOfPages(ByVal fileName As String, ByVal password As String) As Integer
            Using doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(fileName, password, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                Return doc.PageCount
            End Using
        End Function

    End Class
End Namespace
