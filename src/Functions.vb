''' <summary>
''' Shared helpers for every form: language texts, the licence label and page counts.
''' </summary>
Public Module Functions

    ''' <summary>
    ''' The key's text in the loaded language element xeL.
    ''' </summary>
    Public Function GetWord(ByVal key As String) As String
        If Not startPath Like "*Debug" Then On Error Resume Next

        Return xeL(key).InnerText
    End Function

    ''' <summary>
    ''' Writes the licence type into About's label, or the unregistered wording when there is none.
    ''' </summary>
    Public Sub DisplayLicense(ByVal frm As About)
        If Not startPath Like "*Debug" Then On Error Resume Next

        If licenseType.Length > 0 Then
            frm.lLicenseType.Text = licenseType
        Else
            frm.lLicenseType.Text = GetWord("unregistered")
        End If
    End Sub

    ''' <summary>
    ''' The file's page count, or -1 when the password fails or the file cannot be opened.
    ''' </summary>
    Public Function GetPages(ByVal path As String, ByVal password As String) As Integer
        Try
            Return p2w.GetNumberOfPages(path, password)
        Catch
            Return -1
        End Try
    End Function

End Module
