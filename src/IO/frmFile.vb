Imports iof = System.IO
Namespace IO
Friend Class frmFile
    Private m_SourceFullName, m_DestinationFullName As String
    Public Sub New(ByVal source As String, ByVal destination As String)
        InitializeComponent()
        m_SourceFullName = source
        m_DestinationFullName = destination
        imgSource.ImageLocation = m_SourceFullName
        imgDestination.ImageLocation = m_DestinationFullName
    End Sub

    Private Sub frmFile_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim fi As iof.FileInfo = New iof.FileInfo(m_DestinationFullName)
            txtFileName.Text = iof.Path.GetFileNameWithoutExtension(fi.Name)
            lstFiles.Items.Clear()
            ' Lists files sharing the base name and extension: "report*.pdf" matches "report.pdf"
            ' and "report (2).pdf".
            Dim fis() As iof.FileInfo = fi.Directory.GetFiles(iof.Path.GetFileNameWithoutExtension(fi.FullName) & "*" & fi.Extension)
            For Each f As iof.FileInfo In fis
                lstFiles.Items.Add(iof.Path.GetFileNameWithoutExtension(f.FullName))
            Next
            ' Suggests the match count plus one. With the two files above, the suggestion is
            ' "report (3)".
            txtFileName.Text &= " (" & (fis.Length + 1).ToString & ")"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Errore...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Try
            Dim fi As iof.FileInfo = New iof.FileInfo(m_DestinationFullName)
            Dim sFullName As String = iof.Path.Combine(fi.Directory.FullName, txtFileName.Text & fi.Extension)
            If Not chkOverWrite.Checked Then
                If iof.File.Exists(sFullName) Then
                    If MessageBox.Show("File presente, sostituire?", "File presente...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        ' Answering No keeps the dialog open, so another name can be typed.
                        Exit Sub
                    End If
                End If
            Else
                ' Overwrite ignores the typed name and targets the original destination.
                sFullName = iof.Path.Combine(fi.Directory.FullName, _
                                             iof.Path.GetFileNameWithoutExtension(fi.FullName) & _
                                             fi.Extension)
            End If
            ' Overwrite is always True here, since replacement was either confirmed or chosen with
            ' the checkbox.
            iof.File.Copy(m_SourceFullName, sFullName, True)
            ' File.Copy reads OK as a successful copy, so Move will then delete the source.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Errore...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkOverWrite_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkOverWrite.CheckedChanged
        If chkOverWrite.Checked Then
            btnCopy.Text = "Copia/Sostituisci"
            ' Disabled because overwrite mode ignores the typed name.
            txtFileName.Enabled = False
        Else
            btnCopy.Text = "Copia"
            txtFileName.Enabled = True
        End If
    End Sub
End Class
End Namespace
