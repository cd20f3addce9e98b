Public Class BatchRename

    ' Renames every selected file in the current folder to the given name
    ' and a number, keeping its extension: holiday1.jpg, holiday2.png...
    ' Folders in the selection keep their names.
    '
    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles Button1.Click

        Dim ix As Int32
        Dim number As Int32 = 1
        Dim sItem As String

        For ix = 0 To VisualBrowser.ListView1.SelectedItems.Count - 1
            sItem = VisualBrowser.ListView1.SelectedItems(ix).Text
            If (GetAttr(sItem) And FileAttribute.Directory) <> FileAttribute.Directory Then
                My.Computer.FileSystem.RenameFile(My.Computer.FileSystem.CombinePath(CurDir(), sItem), _
                                                  TextBox1.Text & number & IO.Path.GetExtension(sItem))
                number = number + 1
            End If
        Next

    End Sub
End Class
