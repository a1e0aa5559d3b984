' Exports the visible columns of a DataGridView as tab-separated text to a file the user picks in
' a save dialog, whatever extension is chosen. A header line of visible column header texts comes
' first, then one line per grid row. Empty cells become a single space, and CR LF pairs and tabs
' inside values become spaces so each row stays on one line with its columns aligned.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Module DataToExcel
Public Sub DataToExl(ByVal m_DataView As DataGridView, ByVal ToNameVar As String)
    Dim s As New SaveFileDialog

    s.Title = "保存EXECL文件"

    s.Filter = "EXECL文件(*.xls) |*.xls |EXECL文件(*.csv) |*.csv |所有文件(*.*) |*.*"
    s.FilterIndex = 1

    s.FileName = ToNameVar


    If s.ShowDialog = DialogResult.OK Then
        Dim saveFileName As String
        saveFileName = s.FileName
        ' FileMode.OpenOrCreate does not truncate, so an existing longer file is deleted first to
        ' keep its old bytes from trailing the new content.
        If System.IO.File.Exists(saveFileName) Then
            System.IO.File.Delete(saveFileName)
        End If
        Dim fs As FileStream
        Dim sw As StreamWriter
        Dim thisrow As String = ""
        fs = New System.IO.FileStream(saveFileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
        ' Encoding.Unicode writes UTF-16 little-endian text.
        sw = New StreamWriter(fs, System.Text.Encoding.Unicode)

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        For j = 0 To m_DataView.Columns.Count - 1
            If m_DataView.Columns(j).Visible Then
                ' Every field, the last included, ends with a tab: visible headers A and B give
                ' "A\tB\t".
                thisrow += m_DataView.Columns(j).HeaderText.ToString + Convert.ToChar(9)
            End If
        Next
        sw.WriteLine(thisrow)
        thisrow = ""

        For j = 0 To m_DataView.Rows.Count - 1
            ' Column 0 is handled before the loop over columns 1 onward, with the same rules, so
            ' "x<CRLF>y" becomes "x y\t".
            If m_DataView.Columns(0).Visible Then
                If m_DataView.Rows(j).Cells(0).Value Is Nothing Then
                    thisrow += Convert.ToString(" ") + Convert.ToChar(9)
                Else
                    thisrow += m_DataView.Rows(j).Cells(0).Value.ToString.Replace(vbCrLf, " ").Replace(vbTab, " ") + Convert.ToChar(9)
                End If
            End If
            Dim str As String
            For k = 1 To m_DataView.Columns.Count - 1

                If m_DataView.Columns(k).Visible Then
                    If m_DataView.Rows(j).Cells(k).Value Is Nothing Then
                        thisrow += Convert.ToString(" ") + Convert.ToChar(9)
                    Else
                        str = ""
                        str = m_DataView.Rows(j).Cells(k).Value.ToString
                        If str.IndexOf(vbCrLf) >= 0 Then
                            str = str.Replace(vbCrLf, " ")
                        End If
                        If str.IndexOf(vbTab) >= 0 Then
                            str = str.Replace(vbTab, " ")
                        End If
                        thisrow += str + Convert.ToChar(9)
                    End If
                End If
            Next
            sw.WriteLine(thisrow)
            thisrow = ""
        Next

        ' The message appears only after the writer and the stream have been closed.
        sw.Close()
        fs.Close()
        MessageBox.Show("保存EXCEL成功", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If

End Sub

End Module
