''' <summary>
''' Form that lets the user save the JSON text typed or pasted into its editor to a file. Generate
''' asks for a path through a save dialog and passes the editor text to WriteJson. The public
''' viewType field, EWAYBILL by default, only chooses the suggested file name.
''' </summary>
Public Class ReportJsonPreview
    Public Enum eViewType
        GSTR1
        EWAYBILL
    End Enum
    Public viewType As eViewType = eViewType.EWAYBILL

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        Me.txtEditor.Text = ""
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGenerate.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.InitialDirectory = "D:\"
        saveFileDialog1.Filter = "JSON Files|*.json"
        saveFileDialog1.Title = "Save JSON File"
        ' Puts the process's current directory back after the dialog closes, so later relative
        ' paths are not affected by the folder the user browsed to.
        saveFileDialog1.RestoreDirectory = True
        If viewType = eViewType.EWAYBILL Then
            saveFileDialog1.FileName = "Ewaybill"
        Else
            saveFileDialog1.FileName = "GSTR1"
        End If
        Dim fullFileName As String = ""
        ' Cancelling the dialog writes nothing.
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            fullFileName = saveFileDialog1.FileName
            WriteJson(fullFileName, Me.txtEditor.Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes only when no file exists at path, leaving an existing file unchanged and saying so.
    ''' Output is UTF-8 without a byte-order mark.
    ''' </summary>
    Sub WriteJson(ByVal path As String, ByVal stringyFy As String)
        If My.Computer.FileSystem.FileExists(path) = False Then
            ' False means overwrite mode, but this branch runs only after the check above found no
            ' file at path.
            Dim sw As New IO.StreamWriter(path, False)
            sw.Write(stringyFy)
            sw.Close()
            sw.Dispose()
        Else
            MsgBox("File already present", MsgBoxStyle.Information)
        End If
    End Sub
End Class
