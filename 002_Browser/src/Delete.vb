Imports System.Drawing.Drawing2D
Public Class Delete

    ' This entire form is button triggered.
    ' No need for any operational code, just combine directory which all
    ' appear to have been selected, else all objects selected...
    '
    Private Sub Delete_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ix As Int32
        Dim iAttr As Int32

        ' Throwing any activity here into a listbox
        ' with visible = false
        '
        Dim collection As Windows.Forms.ListView.SelectedListViewItemCollection

        collection = VisualBrowser.ListView1.SelectedItems

        ListBox1.Items.Clear()
        ' Slap some stuff in the listbox...
        '
        For ix = 0 To collection.Count - 1
            ListBox1.Items.Add(collection(ix).Text)
        Next

        ' Also do something obvious - Make for folders and then document
        '
        TreeView1.Nodes.Clear()

        ' -- Loop through the collection --
        '
        For ix = 0 To collection.Count - 1

            ' Get Attributes here
            '
            iAttr = GetAttr(collection(ix).Text)

            ' Now rely on the Attributes to annotate
            If (iAttr And FileAttribute.Directory) = FileAttribute.Directory Then
                TreeView1.Nodes.Add(CStr(ix), collection(ix).Text, 1)
                TreeView1.Nodes(ix).SelectedImageIndex = 1
            Else
                TreeView1.Nodes.Add(CStr(ix), collection(ix).Text, 0)
                TreeView1.Nodes(ix).SelectedImageIndex = 0
            End If
        Next

    End Sub

    ' Delete the files; folders are deleted only after the user
    ' confirms with a reply of yes
    '
    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles Button1.Click

        Dim ix As Int32
        Dim sItem As String = ""
        Dim iShowMsg As Int32
        Dim iGetAttr As FileAttribute

        If (ListBox1.Items.Count < 1) Then : Exit Sub : End If

        ' Check for directory versus file
        For ix = 0 To ListBox1.Items.Count - 1

            sItem = ListBox1.Items(ix)
            iGetAttr = GetAttr(sItem)

            ' Delete just a normal file 
            If (iGetAttr And FileAttribute.Normal) = False And _
                (iGetAttr And FileAttribute.Directory) <> _
                FileAttribute.Directory Then

                My.Computer.FileSystem.DeleteFile(sItem)
            End If

            ' Delete directory only if the user confirms
            If (iGetAttr And FileAttribute.Directory) = FileAttribute.Directory Then
                iShowMsg = MsgBox("Delete this folder" & vbNewLine & sItem, _
                                  MsgBoxStyle.YesNo)

                ' If return is yes then delete
                If (iShowMsg = MsgBoxResult.Yes) Then
                    My.Computer.FileSystem.DeleteDirectory(sItem, _
                                FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If


            End If
        Next

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, _
                             ByVal e As System.Windows.Forms.PaintEventArgs) _
                             Handles Panel2.Paint

        Dim x As Integer = Panel2.Width
        Dim y As Integer = Panel2.Height
        Using brush As New LinearGradientBrush( _
            New Point(0, 0), _
            New Point(x, 0), _
            Color.AliceBlue, _
            Color.CornflowerBlue)
            e.Graphics.FillRectangle(brush, 0, 0, x, y)
        End Using
    End Sub
End Class
