Imports System.Drawing.Imaging
Public Class Convert

    Private Sub Convert_Load(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles MyBase.Load
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    ' Saves a copy of every selected image in the chosen format beside
    ' it, under the same name with the new extension. Folders are skipped.
    '
    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles Button1.Click

        Dim ix As Int32
        Dim sItem As String
        Dim sTarget As String
        Dim formats() As ImageFormat = {ImageFormat.Jpeg, ImageFormat.Bmp, ImageFormat.Png, ImageFormat.Gif, ImageFormat.Tiff}

        For ix = 0 To VisualBrowser.ListView1.SelectedItems.Count - 1
            sItem = VisualBrowser.ListView1.SelectedItems(ix).Text
            If (GetAttr(sItem) And FileAttribute.Directory) <> FileAttribute.Directory Then
                sTarget = IO.Path.ChangeExtension(My.Computer.FileSystem.CombinePath(CurDir(), sItem), ComboBox1.Text)
                ' A copy in memory, so the source file is free when the target is the same file.
                Using source As Bitmap = VisualBrowser.LoadFromFile(sItem), img As New Bitmap(source)
                    If ComboBox1.SelectedIndex = 0 Then
                        SaveJpeg(sTarget, img, NumericUpDown1.Value)
                    Else
                        img.Save(sTarget, formats(ComboBox1.SelectedIndex))
                    End If
                End Using
            End If
        Next

    End Sub
End Class
