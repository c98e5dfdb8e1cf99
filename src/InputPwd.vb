''' <summary>
''' Asks for a password for the item selected in the main form's list and tries GetPages with it. On
''' success it marks the item ready and closes; on failure it clears the box for another try. On
''' load it translates its controls and resizes itself to fit the label. It disposes itself once
''' closed.
''' </summary>
Public Class InputPwd

    ' ===============================
    ' log
    ' ===============================
    '0.0.1.001 (2010-10-24)
    '- Initial releases.

    ' ===============================
    ' Form's Events
    ' ===============================

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Releases the form as soon as it closes.
        Me.Dispose()
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Expects the main list to have an item selected, and only the first selected item is
        ' updated.
        Dim lvi As ListViewItem = My.Forms.Main.tlv.SelectedItems(0)

        ' A return of -1 means the entered text gave no page count, so the dialog stays open.
        Dim pages As Integer = GetPages(lvi.ToolTipText, tb.Text)
        If pages <> -1 Then
            lvi.SubItems(2).Text = pages.ToString
            lvi.ImageIndex = 1
            lvi.Tag = tb.Text
            lvi.SubItems(4).Text = GetWord("ready")
            lvi.SubItems(3).Tag = "ready"
            ' Page count and status take subitem 3's color.
            lvi.SubItems(2).ForeColor = lvi.SubItems(3).ForeColor
            lvi.SubItems(4).ForeColor = lvi.SubItems(3).ForeColor

            Me.Close()
        Else
            MsgBox(GetWord("incorrect_pass") & vbCrLf & GetWord("caps"), MsgBoxStyle.Information, EFN)
            tb.Text = ""
        End If
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.Text = GetWord("need_pass")

        Dim ctrl As Control

        For Each ctrl In Controls
            ' The checks are nested because And evaluates both sides, and reading Length on
            ' Nothing would fail.
            If Not ctrl.AccessibleDescription Is Nothing Then
                If ctrl.AccessibleDescription.Length > 0 Then
                    ctrl.Text = GetWord(ctrl.AccessibleDescription)
                End If
            End If
        Next ctrl

        ' Fits the width to the translated label plus BS (9 px) each side: 9 + 230 + 9 = 248 at
        ' designer size.
        Me.ClientSize = New Size(l.Left + l.Width + BS, Me.ClientSize.Height)
        tb.Width = l.Width
        ' With a client width of 248 and a 75 px Cancel button, Left is 164, and a 75 px OK button
        ' then sits at 80.
        bCancel.Left = Me.ClientSize.Width - BS - bCancel.Width
        bOK.Left = bCancel.Left - BS - bOK.Width
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Translation and resizing happen on each load, before the form is shown.
        LoadLangText()
    End Sub
End Class
