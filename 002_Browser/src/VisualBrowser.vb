' Runs a thumbnail file browser in which the process's current directory is the folder on show, so
' most methods read or change it through CurDir, ChDir and relative names. PopulateFolder and
' PopulateVolumes rebuild ListView1 and both image lists together, tagging each item with a
' SomeDirInfo that the click, rename and drop handlers read back. Thumbnails are cached as files
' in the dogwaffle temp folder under one name scheme shared by ThumbExists, LoadThumb, SaveThumb
' and DeleteThumb. Drag events pass state to each other through fields, and favorites live in a
' binary file beside the thumbnails. Option Compare Text makes every = and Like string test
' case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Public Class VisualBrowser
    ''' <summary>
    ''' Glyphs for the section headers: the Paint handlers draw Plusbitmap while a header's Tag is
    ''' "+" (section collapsed) and MinusBitmap otherwise.
    ''' </summary>
    Private MinusBitmap As Bitmap
    Private Plusbitmap As Bitmap
    ''' <summary>
    ''' Declared without a type, so its members are resolved at run time against the object created
    ''' in VisualBrowser_Load.
    ''' </summary>
    Public dogwaffle
    ''' <summary>
    ''' Set by DragLeave and cleared by DragEnter, so when a drop happens QueryContinueDrag knows
    ''' whether the cursor last left the list.
    ''' </summary>
    Private DragedOffControll As Boolean 'if a drag operation ended up outside of the list
    ''' <summary>
    ''' Name of the folder item under the cursor, relative to the current directory, rewritten on
    ''' every DragOver; empty means drop into the current directory itself.
    ''' </summary>
    Private DropTarget As String 'the folder that will be dropped to
    ''' <summary>
    ''' Captured on the source side in GiveFeedback and compared with Move in QueryContinueDrag.
    ''' </summary>
    Private lasteffect As DragDropEffects 'the cursor feedback given according to key state
    ''' <summary>
    ''' Set by PopulateVolumes and cleared by PopulateFolder; it decides which of the two a refresh
    ''' reruns, and it blocks drops while the drive list is shown.
    ''' </summary>
    Private BrowseVolumes As Boolean 'true if browsing volumes
    ''' <summary>
    ''' One per list item, stored in ListViewItem.Tag. Being a structure, reading it from Tag yields
    ''' a copy, so changing a field of that copy does not change the item until the copy is stored
    ''' back.
    ''' </summary>
    Public Structure SomeDirInfo
        Dim attribute As Integer '0 volume, 1 folder, 2 image
        Dim filename As String 'name of the thing
        Dim volume As String 'used for volumes
        Dim volumesize As Long ' volume in bytes
        Dim RefreshThumb As Boolean ' should we refresh the thumbnail
    End Structure
    ''' <summary>
    ''' Checked first by ThumbExists; while True every image is treated as uncached and redrawn.
    ''' Only the reload-thumbnails handler sets it, for the length of one relist.
    ''' </summary>
    Dim RefreshTheThumbs As Boolean = False 'force the regen of thumbnails
    ''' <summary>
    ''' Expanded heights of the three TableLayoutPanel1 rows; the header click handlers animate each
    ''' row between 32 pixels (collapsed) and this value.
    ''' </summary>
    Dim Row0Height As Integer 'Remember the section rows' heights
    Dim Row1Height As Integer
    Dim Row2Height As Integer

    ''' <summary>
    ''' Prepares shared state before the first listing: transparent glyphs, the late-bound dogwaffle
    ''' object, the thumbnail folder and the saved row heights, then fills favorites and the folder
    ''' view. populateFavorites and every thumbnail method call into dogwaffle, so it has to be
    ''' created first.
    ''' </summary>
    Private Sub VisualBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MinusBitmap = Me.PictureBox11.Image
        ' MakeTransparent with no colour uses the bitmap's lower-left pixel as the transparent
        ' colour.
        MinusBitmap.MakeTransparent()
        Plusbitmap = Me.PictureBox10.Image
        Plusbitmap.MakeTransparent()
        dogwaffle = CreateObject("Dogwaffle.Dogwaffle_Class")
        Dim destpath As String = dogwaffle.dog_GetTempDir
        ' Every thumbnail path is built as this folder plus a flattened copy of the source path; a
        ' failure to create it is only reported, and later thumbnail saves then fail quietly
        ' inside SaveThumb's Catch.
        destpath = destpath + "\VThumbs\"
        If My.Computer.FileSystem.DirectoryExists(destpath) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(destpath)
            Catch
                MsgBox("Couldnt' create temp folder")
            End Try
        End If
        ListView1.TileSize = New System.Drawing.Size(160, 100)
        ' Read before any header is collapsed, so these are the full heights each section returns
        ' to.
        Row0Height = TableLayoutPanel1.RowStyles.Item(0).Height
        Row1Height = TableLayoutPanel1.RowStyles.Item(1).Height
        Row2Height = TableLayoutPanel1.RowStyles.Item(2).Height
        ' The path box starts as CurDir and is reset to it after each navigation; the up button
        ' and tryTextEntry read it back.
        ToolStripTextBox2.Text = CurDir()
        populateFavorites()
        PopulateFolder()
    End Sub

    ''' <summary>
    ''' Rebuilds the listing for the current directory: folders first, then images with the listed
    ''' extensions. Each entry adds one image to ImageList1, one to ImageList2 and one ListView
    ''' item, all three having been cleared first, so bitmapcount is at once the item index and the
    ''' image index of the entry being added. Images reuse a cached thumbnail when ThumbExists
    ''' agrees; otherwise they are loaded, scaled into an h by h square and cached through
    ''' SaveThumb.
    ''' </summary>
    Sub PopulateFolder()
        BrowseVolumes = False
        ' Thumbnails are square and take their side from the large image list's width; the same
        ' bitmap is also added to the small list.
        Dim h As Integer = ImageList1.ImageSize.Width
        Dim x As Integer, y As Integer, dx As Integer 'used for scaling
        Dim bitmapcount As Integer
        Dim mybitmap As New Bitmap(h, h)
        Dim MyGraphicsObject As Graphics = Graphics.FromImage(mybitmap)
        MyGraphicsObject.SmoothingMode = SmoothingMode.AntiAlias
        Dim filename As String
        Dim MyImage As Image
        Dim errimage As Bitmap
        Dim MyInfo As SomeDirInfo
        ' Group indexes used below: 0 folders, 1 bmp, 2 gif, 3 jpg, 4 xif, 5 png, 6 tif, 7 tga;
        ' PopulateVolumes uses 8.
        ListView1.Clear()
        ImageList1.Images.Clear()
        ImageList2.Images.Clear()
        Me.Cursor = Cursors.AppStarting

        ' Dir with the Directory attribute returns ordinary files as well as folders, so GetAttr
        ' filters out everything that is not a folder. Names are relative and resolve against the
        ' current directory.
        filename = Dir$("*", FileAttribute.Directory)
        While filename <> ""
            If (GetAttr(filename) And FileAttribute.Directory) = FileAttribute.Directory Then
                ImageList1.Images.Add(PictureBox1.Image)
                ImageList2.Images.Add(Me.PictureBox1.Image)

                ListView1.Items.Add(filename, bitmapcount)
                ListView1.Items(bitmapcount).Group = ListView1.Groups(0)
                MyInfo.filename = filename
                MyInfo.attribute = 1
                MyInfo.volume = ""
                MyInfo.volumesize = 0
                ListView1.Items(bitmapcount).Tag = MyInfo
                bitmapcount = bitmapcount + 1
            End If
            filename = Dir$()
        End While

        ' A second, separate Dir pass over files; Dir keeps one enumeration at a time, so this can
        ' only start after the folder loop has run out.
        filename = Dir$("*.*", FileAttribute.Normal)
        While LCase(filename) <> ""
            ' Only these seven extensions become items; any other file is skipped without touching
            ' bitmapcount, which keeps item and image indexes aligned.
            If (((LCase(filename) Like "*.jpg") Or (LCase(filename) Like "*.bmp") Or (LCase(filename) Like "*.tif") _
                 Or (LCase(filename) Like "*.xif") Or (LCase(filename) Like "*.gif") _
                Or (LCase(filename) Like "*.png") Or (LCase(filename) Like "*.tga"))) Then
                ' A cached thumb is used as is; it is keyed only by folder and name, so an edited
                ' image keeps its old thumb until reload-thumbnails forces a redraw.
                If ThumbExists(filename) = True Then
                    MyInfo.RefreshThumb = False
                    mybitmap = LoadThumb(filename)
                Else
                    Try
                        ' LoadFromFile already substitutes the placeholder for most formats; this
                        ' Catch covers exceptions it lets through, such as those from the TGA
                        ' loader.
                        MyImage = LoadFromFile(filename)
                    Catch
                        errimage = New Bitmap(CantLoadImage.Image)
                        MyImage = errimage

                    End Try
                    ' A fresh bitmap per thumb is needed because the previous one now belongs to
                    ' the image lists; the graphics object is recreated so it draws on the new
                    ' one.
                    mybitmap = New Bitmap(h, h)
                    MyGraphicsObject.Dispose()
                    MyGraphicsObject = Graphics.FromImage(mybitmap)
                    MyGraphicsObject.SmoothingMode = SmoothingMode.AntiAlias
                    Try
                        MyGraphicsObject.Clear(Color.Gray)
                        ' Fit the longer side to h and centre the shorter one. With h = 64 and an
                        ' 800x600 image: dx = 64, y = 0.75*64 = 48, x = 32 - 24 = 8, so it is
                        ' drawn at (0, 8) as 64x48. In this branch x holds the vertical offset.
                        If MyImage.Width > MyImage.Height Then
                            dx = h
                            y = (MyImage.Height / MyImage.Width) * h 'cos the are we filling is square
                            x = (h / 2) - (y / 2) 'centre the image vertically
                            MyGraphicsObject.DrawImage(MyImage, 0, x, dx, y)
                        Else
                            y = h
                            dx = (MyImage.Width / MyImage.Height) * h
                            x = (h / 2) - (dx / 2)
                            MyGraphicsObject.DrawImage(MyImage, x, 0, dx, y)
                        End If
                        ' Cached under the current directory and file name, so the next listing
                        ' takes the ThumbExists path.
                        SaveThumb(filename, mybitmap)
                        MyImage.Dispose()
                        MyImage = Nothing
                    Catch

                    End Try
                End If
                ImageList1.Images.Add(mybitmap) 'add image to large lisit
                ImageList2.Images.Add(mybitmap) 'add image to small list
                ListView1.Items.Add(filename, bitmapcount) 'add file to list
                ' Each extension lands in its own group; folders were put in group 0 above.
                If LCase(filename) Like "*.bmp" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(1)
                End If
                If LCase(filename) Like "*.gif" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(2)
                End If
                If LCase(filename) Like "*.jpg" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(3)
                End If
                If LCase(filename) Like "*.xif" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(4)
                End If
                If LCase(filename) Like "*.png" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(5)
                End If
                If LCase(filename) Like "*.tif" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(6)
                End If
                If LCase(filename) Like "*.tga" Then
                    ListView1.Items(bitmapcount).Group = ListView1.Groups(7)
                End If
                MyInfo.filename = filename
                MyInfo.attribute = 2
                MyInfo.volume = ""
                MyInfo.volumesize = 0
                ListView1.Items(bitmapcount).Tag = MyInfo 'save data with the item
                bitmapcount = bitmapcount + 1
            End If
            filename = Dir$()
        End While
        ' Only the last graphics object is still open here; earlier ones were disposed as each new
        ' thumb replaced them.
        MyGraphicsObject.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reports whether a cache file exists for a name in the current directory, unless
    ''' RefreshTheThumbs forces a miss. The cache name is the temp folder, then \VThumbs\, then the
    ''' current directory plus a backslash with ':' and '\' turned into '_', then the file name; for
    ''' C:\Pics and a.jpg that is ...\VThumbs\C__Pics_a.jpg. LoadThumb, SaveThumb and DeleteThumb
    ''' build the identical name, so a change has to be made in all four.
    ''' </summary>
    Private Function ThumbExists(ByVal filename As String) As Boolean
        If RefreshTheThumbs = True Then
            Return False
        End If
        Dim destpath As String = ""
        Try
            ' Unlike the other three methods, a failing temp-folder call is swallowed here, and
            ' the path then starts at \VThumbs\ alone.
            destpath = dogwaffle.Dog_GetTempDir
        Catch
        End Try
        destpath = destpath + "\VThumbs\"
        Dim cdir As String
        cdir = CurDir() + "\"
        cdir = cdir.Replace(":", "_")
        cdir = cdir.Replace("\", "_")
        filename = filename.Replace(":", "_")
        filename = filename.Replace("\", "_")

        filename = destpath + cdir + filename 'the absolute filename
        If My.Computer.FileSystem.FileExists(filename) = True Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Returns a copy, so the thumb file is closed again and can be overwritten.
    ''' </summary>
    Public Function LoadThumb(ByVal filename As String) As Image
        ' Same name scheme as ThumbExists; callers check ThumbExists first, since Image.FromFile
        ' throws when the file is missing.
        Dim destpath As String = dogwaffle.Dog_GetTempDir
        Dim thumbfile As String

        destpath = destpath + "\VThumbs\"

        'make the desination filename from the current dir + filename
        Dim cdir As String 'current dir
        cdir = CurDir() + "\"
        cdir = cdir.Replace(":", "_")
        cdir = cdir.Replace("\", "_")
        filename = filename.Replace(":", "_")
        filename = filename.Replace("\", "_")

        thumbfile = destpath + cdir + filename 'the absolute filename
        Using thumb As Image = Image.FromFile(thumbfile)
            LoadThumb = New Bitmap(thumb)
        End Using
    End Function

    'save a small copy of the image in the temp folder for later reuse
    Public Sub SaveThumb(ByVal filename As String, ByVal MyImage As Image)

        Dim MyGraphicsObject As Graphics 'note you cant save with a graphics object

        Dim thumbbitmap As Bitmap
        Dim destpath As String = dogwaffle.Dog_GetTempDir
        Dim thumbfile As String
        destpath = destpath + "\VThumbs\"

        Dim cdir As String
        cdir = CurDir() + "\"
        cdir = cdir.Replace(":", "_")
        cdir = cdir.Replace("\", "_")
        filename = filename.Replace(":", "_")
        filename = filename.Replace("\", "_")

        ' Redraws the thumbnail into a 16 bits per pixel RGB565 bitmap of the same size, which
        ' stores half the bytes of a 32-bit one and has no alpha.
        thumbbitmap = New Bitmap(MyImage.Width, MyImage.Height, PixelFormat.Format16bppRgb565) ' smaller fm
        MyGraphicsObject = Graphics.FromImage(thumbbitmap)
        MyGraphicsObject.DrawImage(MyImage, 0, 0)
        MyGraphicsObject.Dispose()
        ' Saved in BMP format but under the source file's own name and extension; Image.FromFile
        ' in LoadThumb identifies the format from the file contents, so the mismatched extension
        ' still loads.
        thumbfile = destpath + cdir + filename 'the absolute filename
        ' A failed save only means no cache entry, so the image is redrawn on the next listing.
        Try
            thumbbitmap.Save(thumbfile, Imaging.ImageFormat.Bmp)
        Catch
        End Try
        thumbbitmap.Dispose()
    End Sub

    'delete thumb in temp dir 
    Public Sub DeleteThumb(ByVal filename As String)
        ' Removes the cache file for a name in the current directory, using the ThumbExists name
        ' scheme; Kill throws on a missing file and that is swallowed, so deleting an uncached
        ' name has no effect.
        Dim destpath As String = dogwaffle.Dog_GetTempDir
        Dim thumbfile As String
        destpath = destpath + "\VThumbs\"

        'make the desination filename from the current dir + filename
        Dim cdir As String 'current dir
        cdir = CurDir() + "\"
        cdir = cdir.Replace(":", "_")
        cdir = cdir.Replace("\", "_")
        filename = filename.Replace(":", "_")
        filename = filename.Replace("\", "_")

        thumbfile = destpath + cdir + filename 'the absolute filename
        Try
            Kill(thumbfile)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the listing with one item per drive, all in group 8 and all with the hard-drive
    ''' icon, keeping item and image indexes equal as PopulateFolder does. The item text shows label
    ''' and root, e.g. "Data (D:\)", while Tag.filename keeps the root "D:\" that the double-click
    ''' handler passes to ChDrive.
    ''' </summary>
    Private Sub PopulateVolumes()
        BrowseVolumes = True
        Dim h As Integer = ImageList1.ImageSize.Width
        Dim bitmapcount As Integer
        ListView1.Clear()
        ImageList1.Images.Clear()
        ImageList2.Images.Clear()
        Me.Cursor = Cursors.AppStarting
        ' Drive as DriveInfo
        Dim drive As DriveInfo
        ' The drive name
        Dim volumename As String
        Dim volumes() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives
        For Each drive In volumes
            ' Reading VolumeLabel throws for a drive that is not ready; that happens before
            ' anything is added, so such a drive is skipped.
            Try
                volumename = drive.VolumeLabel & " (" & drive.Name & ")"
                Dim MyInfo As SomeDirInfo
                ImageList1.Images.Add(Me.HardDriveImage.Image)
                ImageList2.Images.Add(Me.HardDriveImage.Image)

                ListView1.Items.Add(volumename, bitmapcount)
                ListView1.Items(bitmapcount).Group = ListView1.Groups(8)
                MyInfo.filename = drive.Name
                MyInfo.volume = drive.VolumeLabel
                MyInfo.volumesize = drive.TotalSize
                MyInfo.attribute = 0
                ListView1.Items(bitmapcount).Tag = MyInfo
                bitmapcount = bitmapcount + 1
            Catch
            End Try
        Next
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Renames the file or folder behind an edited label and relists the folder. e.Label is Nothing
    ''' when the user ends the edit without a change, and Nothing &lt;&gt; "" is False in VB, so
    ''' that case does nothing and the label keeps its text. A rename failure, such as an existing
    ''' name or an invalid character, jumps to ErrHandler, which relists so the view matches the
    ''' disk again.
    ''' </summary>
    Private Sub ListView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView1.AfterLabelEdit
        On Error GoTo ErrHandler
        Dim Newlabel As String = e.Label
        Dim filename As String = ListView1.Items(e.Item).Text
        Dim MyInfo As SomeDirInfo = ListView1.Items(e.Item).Tag
        ' Item text is a name in the current directory; RenameFile and RenameDirectory take a full
        ' source path but only a bare new name.
        filename = My.Computer.FileSystem.CombinePath(CurDir(), filename)
        If Newlabel <> "" Then
            ' The list is rebuilt from the disk, so the edit must not set the label afterwards.
            e.CancelEdit = True
            If MyInfo.attribute = 2 Then
                My.Computer.FileSystem.RenameFile(filename, Newlabel)
                Application.DoEvents()
                PopulateFolder()
            End If
            If MyInfo.attribute = 1 Then
                My.Computer.FileSystem.RenameDirectory(filename, Newlabel)
                Application.DoEvents()
                PopulateFolder()
            End If
            If MyInfo.attribute = 0 Then
                MsgBox("Renaming of volumes is not supported")
            End If
        End If
        Exit Sub
ErrHandler:
        PopulateFolder()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

    End Sub

    'items are to be dropped. This handles the copying
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        ' Runs on the receiving list. e.Effect is whatever DragOver chose last, Copy or Move, and
        ' DropTarget is the folder under the cursor at that time. Each dropped path becomes
        ' DropTarget\name, or just the name when DropTarget is empty, both relative to the current
        ' directory; dropping C:\A\x.jpg on folder item Sub gives Sub\x.jpg. Files and folders are
        ' copied or moved without overwrite, each failing entry is skipped by its own Catch, and
        ' the folder is then relisted.
        Dim attr As FileAttribute
        If BrowseVolumes = True Then Exit Sub 'can't drop volumes
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False And e.Data.GetDataPresent(DataFormats.StringFormat) = False Then
            Exit Sub
        End If
        ' If the data holds text but no file list, this single empty entry stays; GetAttr fails on
        ' it and the outer Catch skips it, so nothing is copied or moved.
        Dim filenames() As String = {""}
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            filenames = e.Data.GetData(DataFormats.FileDrop)
        End If
        Dim target As String
        'copy if ctrl is held down
        If e.Effect = DragDropEffects.Copy Then
            For i = 0 To UBound(filenames)
                Try
                    ' GetAttr on the full source path decides between the folder and the file
                    ' calls.
                    attr = GetAttr(filenames(i))
                    If (attr And vbDirectory) = vbDirectory Then
                        Try
                            If DropTarget <> "" Then
                                target = DropTarget + "\" + System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.CopyDirectory(filenames(i), target)
                            Else
                                target = System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.CopyDirectory(filenames(i), target)
                            End If
                        Catch
                        End Try
                    Else
                        Try
                            If DropTarget <> "" Then
                                target = DropTarget + "\" + System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.CopyFile(filenames(i), target)
                            Else
                                target = System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.CopyFile(filenames(i), target)
                            End If
                        Catch
                        End Try
                    End If
                Catch
                End Try

            Next i
            PopulateFolder()
        End If
        ' Same steps as the copy branch with the Move calls; Copy and Move are distinct values, so
        ' at most one branch runs.
        If e.Effect = DragDropEffects.Move Then
            For i = 0 To UBound(filenames)
                Try
                    attr = GetAttr(filenames(i))
                    If (attr And vbDirectory) = vbDirectory Then
                        Try
                            If DropTarget <> "" Then
                                target = DropTarget + "\" + System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.MoveDirectory(filenames(i), target)
                            Else
                                target = System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.MoveDirectory(filenames(i), target)
                            End If
                        Catch
                        End Try
                    Else
                        Try
                            If DropTarget <> "" Then
                                target = DropTarget + "\" + System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.MoveFile(filenames(i), target)
                            Else
                                target = System.IO.Path.GetFileName(filenames(i))
                                My.Computer.FileSystem.MoveFile(filenames(i), target)
                            End If
                        Catch
                        End Try
                    End If
                Catch
                End Try
            Next i
            PopulateFolder()
        End If
    End Sub

    ''' <summary>
    ''' Accepts only file lists. Entering the list clears DragedOffControll, undoing a DragLeave if
    ''' the drag comes back before the drop.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter 'force copy or move
        DragedOffControll = False
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move Or DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ListView1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DragLeave
        DragedOffControll = True
    End Sub

    Private Sub ListView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragOver
        'If there is a drag and drop operation orginating from the listview then the sender object is the listview:
        'in that case you can use hittest to search from which item the drag operation originated:
        Dim pt As New Point(e.X, e.Y), clientPoint As Point = ListView1.PointToClient(pt)
        ' Hit-test in client coordinates; the event supplies screen coordinates.
        Dim Target As ListViewItem = ListView1.GetItemAt(clientPoint.X, clientPoint.Y)
        ' Reset on every move, so leaving a folder item drops into the current directory again.
        DropTarget = ""
        If Target IsNot Nothing Then
            Try
                ' Only items whose text names an existing folder in the current directory become
                ' targets; a volume item such as "Data (D:\)" or a missing name makes GetAttr
                ' throw and leaves DropTarget empty.
                If (GetAttr(Target.Text) And vbDirectory) = vbDirectory Then
                    DropTarget = Target.Text
                    Target.Focused = True
                    Target.EnsureVisible()
                End If
            Catch

            End Try
        End If
        e.Effect = DragDropEffects.Move
        ' KeyState bit 8 is the Ctrl key and bit 2 the right mouse button; either turns the
        ' default Move into Copy. Ctrl held with the left button gives KeyState 9, and 9 And 8 =
        ' 8.
        If (e.KeyState And 8) = 8 Or (e.KeyState And 2) = 2 Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Fires on the source side during the drag; the effect stored here is the one in force when
    ''' the button is released, read by QueryContinueDrag.
    ''' </summary>
    Private Sub ListView1_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ListView1.GiveFeedback
        lasteffect = e.Effect 'remember what the cursor was when up
    End Sub

    ''' <summary>
    ''' Starts a drag of all selected items as absolute paths in the file-drop format, e.g. C:\Pics
    ''' plus a.jpg gives C:\Pics\a.jpg, so any target, this list's DragDrop included, can resolve
    ''' them. DoDragDrop returns only once the drag has ended.
    ''' </summary>
    Private Sub ListView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView1.ItemDrag
        Dim filenames(ListView1.SelectedItems.Count - 1) As String
        For i = 0 To ListView1.SelectedItems.Count - 1
            filenames(i) = ListView1.SelectedItems(i).Text
            filenames(i) = CurDir() + "\" + filenames(i)
        Next
        Dim dragdata As DataObject = New DataObject(DataFormats.FileDrop, filenames)
        ListView1.DoDragDrop(dragdata, DragDropEffects.Move Or DragDropEffects.Copy)
    End Sub

    Private Sub ListView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView1.KeyPress

    End Sub
    'delete
    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Delete opens the delete dialog through MultiDelete; F5 relists whichever view, folder or
        ' drives, is showing.
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            MultiDelete()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F5 Then
            If BrowseVolumes = True Then
                PopulateVolumes()
            Else
                PopulateFolder()
            End If
        End If
    End Sub

    'open file in windows
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' Acts on the first selected item by its Tag code: a drive switches to its root, a folder
        ' is entered, and an image is handed to dogwaffle as a full path before this form closes.
        ' After a change of directory the path box and listing are refreshed even when the change
        ' failed.
        Dim MyInfo As SomeDirInfo = ListView1.SelectedItems(0).Tag
        Dim filename As String = MyInfo.filename
        Dim filepath As String
        If MyInfo.attribute = 0 Then
            Try
                ' ChDrive uses the first letter of the root, e.g. "D:\", and ChDir("\") then moves
                ' to that drive's root, since each drive keeps its own current directory.
                ChDrive(filename)
                ChDir("\")
            Catch
                MsgBox("Can't change volumes.")
            End Try
            ToolStripTextBox2.Text = CurDir()
            PopulateFolder()
            Exit Sub
        End If
        If MyInfo.attribute = 1 Then
            Try
                ChDir(filename)
            Catch
                MsgBox("The folder doesn't exist")
            End Try
            ToolStripTextBox2.Text = CurDir()
            PopulateFolder()
            Exit Sub
        End If
        If MyInfo.attribute = 2 Then
            Try
                filepath = ListView1.SelectedItems(0).Text
                filepath = CurDir() + "\" + filepath

                ' Minimized before handing over and closed once the load call returns; on an error
                ' the form stays minimized and shows a message.
                Me.WindowState = FormWindowState.Minimized
                dogwaffle.Dog_Load_IM(filepath)
                Me.Close()
            Catch
                MsgBox("couldn't load image")
            End Try
        End If

    End Sub

    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
    End Sub

    'show context menu
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' PointToClient converts the screen cursor position to form coordinates, which Show(Me,
        ' point) expects.
        If ListView1.SelectedItems.Count > 0 Then
            If e.Button = MouseButtons.Right Then
                ContextMenuStrip1.Show(Me, Me.PointToClient(Cursor.Position))
            End If
        End If
    End Sub
    'remove iterms if dropped outside of controll
    Private Sub ListView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListView1.QueryContinueDrag
        ' On a drop that happened outside the list with a Move effect, the dragged items are
        ' removed from the view only; the files themselves are moved by whoever received them.
        ' Removal runs backwards because each removal shrinks SelectedItems.
        If e.Action = DragAction.Drop Then
            If DragedOffControll = True Then
                If lasteffect = DragDropEffects.Move Then
                    For index As Integer = ListView1.SelectedItems.Count - 1 To 0 Step -1
                        ListView1.Items.Remove(ListView1.SelectedItems.Item(index))
                    Next
                End If
            End If
        End If
    End Sub

    'update labels for batching etc
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Link captions switch to batch wording for a multiple selection; DoRename makes the same
        ' count distinction.
        If ListView1.SelectedItems.Count > 1 Then
            LinkLabel1.Text = "Batch rename"
            LinkLabel2.Text = "Batch convert"
        Else
            LinkLabel1.Text = "Rename"
            LinkLabel2.Text = "Convert"
        End If
        ' From here any error, such as GetAttr on a volume item's text, lands on ErrHandler, which
        ' just exits; normal flow also falls through to it.
        On Error GoTo ErrHandler
        If ListView1.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim filename As String = ListView1.SelectedItems(0).Text
        Dim attr As FileAttribute = GetAttr(filename)
        Dim MyGraphicsObject As Graphics 'note you can only draw to a graphics object. 
        ' Only files get a preview; the Volume test compares the whole attribute value.
        If (attr And FileAttribute.Directory) <> FileAttribute.Directory And attr <> FileAttribute.Volume Then

            Dim mybitmap As Bitmap = LoadFromFile(filename)
            Dim newbitmap As Bitmap
            Dim infostring As String


            ' For example "Width 800", "Height 600" and "Pixel format Format24bppRgb" on three
            ' lines.
            infostring = "Width " & CStr(mybitmap.Width) & vbCrLf & _
                         "Height " & CStr(mybitmap.Height) & vbCrLf & _
                         "Pixel format " & CStr(mybitmap.PixelFormat.ToString)
            Label4.Text = infostring
            ' The loaded image is copied into a new bitmap so it can be disposed at once;
            ' Image.FromFile keeps its file open until then, and the copy shown in PictureBox2
            ' holds no file.
            newbitmap = New Bitmap(mybitmap.Width, mybitmap.Height)
            MyGraphicsObject = Graphics.FromImage(newbitmap)
            MyGraphicsObject.DrawImage(mybitmap, 0, 0, mybitmap.Width, mybitmap.Height)
            MyGraphicsObject.Dispose()

            ' The previous preview is disposed before being replaced, so each selection change
            ' frees one bitmap.
            If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
            PictureBox2.Image = newbitmap
            mybitmap.Dispose()
        End If
ErrHandler: Exit Sub
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub VisualBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub
    ''' <summary>
    ''' The view menu handlers only switch ListView1.View; items and images stay as they are.
    ''' </summary>
    Private Sub LargeIconToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeIconToolStripMenuItem.Click
        ListView1.View = View.LargeIcon
    End Sub

    Private Sub ListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListToolStripMenuItem.Click
        ListView1.View = View.List
    End Sub

    Private Sub SmallIconToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallIconToolStripMenuItem.Click
        ListView1.View = View.SmallIcon
    End Sub

    Private Sub TileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileToolStripMenuItem.Click
        ListView1.View = View.Tile
    End Sub

    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click
        ListView1.View = View.Details
    End Sub

    ''' <summary>
    ''' Turning groups on relists the folder, so in the drive view this replaces the drive list with
    ''' the current directory.
    ''' </summary>
    Private Sub ShowGroupsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowGroupsToolStripMenuItem.Click
        If ShowGroupsToolStripMenuItem.Checked = True Then
            ListView1.ShowGroups = True
            PopulateFolder()
        Else
            ListView1.ShowGroups = False
        End If
    End Sub


    ''' <summary>
    ''' The three shortcut links change the current directory to a special folder, mirror it in the
    ''' path box and relist.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim destpath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ChDir(destpath)
        ToolStripTextBox2.Text = CurDir()
        PopulateFolder()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim destpath As String = My.Computer.FileSystem.SpecialDirectories.Desktop
        ChDir(destpath)
        ToolStripTextBox2.Text = CurDir()
        PopulateFolder()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim destpath As String = My.Computer.FileSystem.SpecialDirectories.MyPictures
        ChDir(destpath)
        ToolStripTextBox2.Text = CurDir()
        PopulateFolder()
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' "Computer" in the path box marks the drive view; the up button stops there.
        ToolStripTextBox2.Text = "Computer"
        PopulateVolumes()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        DoRename()
    End Sub
    ''' <summary>
    ''' Several items go to the BatchRename dialog, with a relist on OK; a single item starts
    ''' in-place editing, which ends in ListView1_AfterLabelEdit; no selection does nothing.
    ''' </summary>
    Private Sub DoRename()
        If ListView1.SelectedItems.Count > 1 Then
            Dim answer As DialogResult = BatchRename.ShowDialog(Me)
            If answer = Windows.Forms.DialogResult.OK Then
                PopulateFolder()
            End If
        ElseIf ListView1.SelectedItems.Count = 1 Then
            ListView1.SelectedItems(0).BeginEdit()
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        DoConvert()
    End Sub
    ''' <summary>
    ''' Needs a selection; EnsureVisible scrolls the first selected item into view before the modal
    ''' dialog opens, and an OK result relists the folder.
    ''' </summary>
    Private Sub DoConvert()
        If ListView1.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ListView1.SelectedItems(0).EnsureVisible()
        Dim answer As DialogResult = Convert.ShowDialog(Me)
        If answer = Windows.Forms.DialogResult.OK Then
            PopulateFolder()
        End If
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        MultiDelete()
    End Sub
    ''' <summary>
    ''' Opens the Delete dialog with no selection check; only an OK result relists the folder.
    ''' </summary>
    Private Sub MultiDelete()
        Dim answer As DialogResult = Delete.ShowDialog(Me)
        If answer = Windows.Forms.DialogResult.OK Then
            PopulateFolder()
        End If
    End Sub

    ''' <summary>
    ''' Owner-draws a section header: a vertical gradient from the caption colour at the bottom to
    ''' the panel colour at the top, the text at the origin, a one-pixel border inset by one so its
    ''' right and bottom edges stay inside, and the plus or minus glyph 24 pixels from the right
    ''' edge.
    ''' </summary>
    Private Sub Label1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label1.Paint
        Dim labelWidth As Int32 = Label1.Width
        Dim labelHeight As Int32 = Label1.Height
        Using brush As New Drawing2D.LinearGradientBrush(New Point(0, labelHeight), _
                                 New Point(0, 0), SystemColors.ActiveCaption, TableLayoutPanel1.BackColor)
            e.Graphics.FillRectangle(brush, 0, 0, labelWidth, labelHeight)
        End Using
        e.Graphics.DrawString(Label1.Text, Label1.Font, Brushes.Black, 0, 0)
        e.Graphics.DrawRectangle(Pens.PowderBlue, 0, 0, labelWidth - 1, labelHeight - 1)
        If Label1.Tag = "+" Then
            e.Graphics.DrawImage(Plusbitmap, New Point(Label1.Width - 24, 2))
        Else
            e.Graphics.DrawImage(MinusBitmap, New Point(Label1.Width - 24, 2))
        End If
    End Sub
    ''' <summary>
    ''' Same drawing as Label1_Paint, for the second header.
    ''' </summary>
    Private Sub Label2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label2.Paint
        Dim labelWidth As Int32 = Label2.Width
        Dim labelHeight As Int32 = Label2.Height
        Using brush As New Drawing2D.LinearGradientBrush(New Point(0, labelHeight), _
                                 New Point(0, 0), SystemColors.ActiveCaption, TableLayoutPanel1.BackColor)
            e.Graphics.FillRectangle(brush, 0, 0, labelWidth, labelHeight)
        End Using
        e.Graphics.DrawString(Label2.Text, Label2.Font, Brushes.Black, 0, 0)
        e.Graphics.DrawRectangle(Pens.PowderBlue, 0, 0, labelWidth - 1, labelHeight - 1)
        If Label2.Tag = "+" Then
            e.Graphics.DrawImage(Plusbitmap, New Point(Label2.Width - 24, 2))
        Else
            e.Graphics.DrawImage(MinusBitmap, New Point(Label2.Width - 24, 2))
        End If
    End Sub
    ''' <summary>
    ''' Same drawing as Label1_Paint, for the third header.
    ''' </summary>
    Private Sub Label3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label3.Paint
        Dim labelWidth As Int32 = Label3.Width
        Dim labelHeight As Int32 = Label3.Height
        Using brush As New Drawing2D.LinearGradientBrush(New Point(0, labelHeight), _
                                 New Point(0, 0), SystemColors.ActiveCaption, TableLayoutPanel1.BackColor)
            e.Graphics.FillRectangle(brush, 0, 0, labelWidth, labelHeight)
        End Using
        e.Graphics.DrawString(Label3.Text, Label3.Font, Brushes.Black, 0, 0)
        e.Graphics.DrawRectangle(Pens.PowderBlue, 0, 0, labelWidth - 1, labelHeight - 1)
        If Label3.Tag = "+" Then
            e.Graphics.DrawImage(Plusbitmap, New Point(Label3.Width - 24, 2))
        Else
            e.Graphics.DrawImage(MinusBitmap, New Point(Label3.Width - 24, 2))
        End If
    End Sub


    ''' <summary>
    ''' Toggles section 0: Tag "+" means collapsed, so a click grows the row from 32 pixels to
    ''' Row0Height one pixel per step, otherwise shrinks it back and sets "+". DoEvents repaints
    ''' each step; with Row0Height = 200 that is 169 steps. Any Tag other than "+", including none,
    ''' counts as expanded. Refresh redraws the header with its new glyph.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim i As Integer 'simple loop counter
        If Label1.Tag = "+" Then
            Label1.Tag = "-"
            For i = 32 To Row0Height
                TableLayoutPanel1.RowStyles.Item(0).Height() = i
                Application.DoEvents()
            Next
        Else
            For i = Row0Height To 32 Step -1
                TableLayoutPanel1.RowStyles.Item(0).Height() = i
                Application.DoEvents()
            Next
            Label1.Tag = "+"
        End If
        Label1.Refresh()
    End Sub

    ''' <summary>
    ''' Goes up one level. From a drive root, which matches "?:\" such as "C:\", it switches to the
    ''' drive view instead of calling ChDir, and the "Computer" marker stops it going any further.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ToolStripTextBox2.Text = "Computer" Then Exit Sub 'cant g back further
        If ToolStripTextBox2.Text Like "?:\" Then 'up to volumes
            ToolStripTextBox2.Text = "Computer"
            PopulateVolumes()
        Else
            ChDir("..")
            ToolStripTextBox2.Text = CurDir()
            PopulateFolder()
        End If
    End Sub

    ''' <summary>
    ''' Context-menu copies of the view choices, with the same effects as the handlers above.
    ''' </summary>
    Private Sub LargeIconToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeIconToolStripMenuItem1.Click
        ListView1.View = View.LargeIcon
    End Sub

    Private Sub SmallIconToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallIconToolStripMenuItem1.Click
        ListView1.View = View.SmallIcon
    End Sub

    Private Sub TileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileToolStripMenuItem1.Click
        ListView1.View = View.Tile
    End Sub

    Private Sub ListToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListToolStripMenuItem1.Click
        ListView1.View = View.List
    End Sub

    Private Sub ShowGroupsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowGroupsToolStripMenuItem1.Click
        If ShowGroupsToolStripMenuItem1.Checked = True Then
            ListView1.ShowGroups = True
            PopulateFolder()
        Else
            ListView1.ShowGroups = False
        End If
    End Sub

    Private Sub FileSystemWatcher1_Changed(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs)
    End Sub

    ''' <summary>
    ''' Refresh: reruns whichever listing is showing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If BrowseVolumes = True Then
            PopulateVolumes()
        Else
            PopulateFolder()
        End If
    End Sub

    'update the thumb nail cache
    Private Sub ReloadThumbnailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadThumbnailsToolStripMenuItem.Click
        ' The flag is on only during this synchronous relist, so ThumbExists misses for every
        ' image and each thumb is redrawn and saved again; the drive view has no thumbs, so there
        ' it acts as a plain refresh.
        RefreshTheThumbs = True
        If BrowseVolumes = True Then
            PopulateVolumes()
        Else
            PopulateFolder()
        End If
        RefreshTheThumbs = False
    End Sub

    'read in favorites from vbrowse.fav
    Private Sub populateFavorites()
        ' Reloads favorites into the drop-down. Items 0 and 1 are fixed entries and favorites sit
        ' from index 2 on, which SaveFavorites and the tooltip loop rely on. The file holds an
        ' Integer that is the array's upper bound, then the string array, so a stored 1 means two
        ' favorites and Favorites is ReDim'd to 0..1 before FileGet fills it. A missing or
        ' unreadable file leaves only the fixed entries.
        Dim VBrowse_Count As Integer 'how many saves are there
        Dim Favorites() As String = {""}
        Dim FF As Integer
        Dim destpath As String
        Dim x As Integer
        If ToolStripDropDownButton.DropDownItems.Count > 3 Then 'remove the old items
            For x = ToolStripDropDownButton.DropDownItems.Count - 1 To 2 Step -1
                ToolStripDropDownButton.DropDownItems.Remove(ToolStripDropDownButton.DropDownItems(x))
            Next
        End If
        destpath = dogwaffle.dog_GetTempDir
        ' FreeFile gives an unused file number for the FileOpen, FileGet and FileClose calls.
        FF = FreeFile()
        ReDim Favorites(0)
        Try
            FileOpen(FF, destpath + "\Vbrowse.fav", OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            FileGet(FF, VBrowse_Count)
            ReDim Favorites(VBrowse_Count)
            FileGet(FF, Favorites)
            FileClose(FF)
        Catch
            FileClose(FF)
            Exit Sub
        End Try
        For x = 0 To VBrowse_Count
            ToolStripDropDownButton.DropDownItems.Add(Favorites(x))
            ' x + 2 because the favorites follow the two fixed items.
            ToolStripDropDownButton.DropDownItems(x + 2).ToolTipText = "To delete an entry, click it while holding the shift key."
        Next
    End Sub

    'save favorites to vbrowse.fav
    Private Sub SaveFavorites()
        ' Writes every drop-down item from index 2 on, the upper bound first; with four items in
        ' all that is two favorites, VBrowseCount = 2 and the stored Integer is 1, matching what
        ' populateFavorites reads.
        Dim destpath As String 'the favorites file
        Dim FF As Integer 'free file descriptor
        Dim VBrowseCount As Integer 'number of entries
        Dim x As Integer 'loop counter
        destpath = dogwaffle.dog_GetTempDir
        FF = FreeFile()
        VBrowseCount = ToolStripDropDownButton.DropDownItems.Count - 2
        Dim Favorites(VBrowseCount - 1) As String
        For x = 0 To VBrowseCount - 1
            Favorites(x) = ToolStripDropDownButton.DropDownItems(x + 2).Text
        Next

        Try
            FileOpen(FF, destpath + "\Vbrowse.fav", OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)

            FilePut(FF, UBound(Favorites))
            FilePut(FF, Favorites)
            FileClose(FF)
        Catch
            FileClose(FF)
            Exit Sub
        End Try
    End Sub

    Private Sub ToolStripTextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click

    End Sub

    Private Sub ToolStripTextBox2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Leave
        ' Leaving the path box tries to navigate to whatever was typed.
        tryTextEntry()
    End Sub

    Private Sub AddCurrentPathAsFavoriteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    'from favorites
    Private Sub ToolStripDropDownButton_DropDownItems_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton.DropDownItemClicked
        ' Clicks on the "Add favorite" entry are ignored here.
        If (e.ClickedItem.Text = "Add favorite") = True Then Exit Sub
        ' Shift-click deletes the favorite and rewrites the file at once; a plain click navigates
        ' to it through the path box.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            ToolStripDropDownButton.DropDownItems.Remove(e.ClickedItem)
            SaveFavorites()
        Else
            ToolStripTextBox2.Text = e.ClickedItem.Text
            tryTextEntry()
            e.ClickedItem.ToolTipText = "To delete an entry, click it while holding the shift key."
        End If
    End Sub

    'try to got to the typed in folder
    Private Sub tryTextEntry()
        ' On failure the path box is reset to the directory that was current before the attempt.
        Dim oldpath As String = CurDir()
        Try
            ChDir(ToolStripTextBox2.Text)
            PopulateFolder()
        Catch
            ToolStripTextBox2.Text = oldpath
        End Try
    End Sub

    'if we can't load it then return the placeholder image
    Function LoadFromFile(ByVal Filename As String) As Bitmap
        ' TGA files go to Targa.LoadTarga with no Catch here, so its exceptions reach the caller;
        ' other formats come from Image.FromFile, and a failure returns a copy of the
        ' CantLoadImage placeholder so callers still get a bitmap. The returned image keeps its
        ' file open until disposed.
        Dim outimage As Bitmap
        If LCase(Filename).EndsWith(".tga") Then
            Dim somebitmap As Bitmap = Targa.LoadTarga(Filename)
            Return somebitmap
        End If
        Try
            outimage = Image.FromFile(Filename)
        Catch
            Dim errimage As New Bitmap(CantLoadImage.Image)
            outimage = errimage
        End Try
        LoadFromFile = outimage
    End Function

    'add favorite
    Private Sub AddCurrentPathAsFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCurrentPathAsFavorite.Click
        ' Adds the path box text as it stands, then rewrites the whole favorites file.
        ToolStripDropDownButton.DropDownItems.Add(ToolStripTextBox2.Text)
        ToolStripDropDownButton.DropDownItems(ToolStripDropDownButton.DropDownItems.Count - 1).ToolTipText = "To delete an entry, click it while holding the shift key."
        SaveFavorites()
    End Sub

    ''' <summary>
    ''' Same toggle as Label1_Click, applied to row 1 and Row1Height.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Dim i As Integer 'simple loop counter
        If Label2.Tag = "+" Then
            Label2.Tag = "-"
            For i = 32 To Row1Height
                TableLayoutPanel1.RowStyles.Item(1).Height() = i
                Application.DoEvents()
            Next
        Else
            For i = Row1Height To 32 Step -1
                TableLayoutPanel1.RowStyles.Item(1).Height() = i
                Application.DoEvents()
            Next
            Label2.Tag = "+"
        End If
        Label2.Refresh()
    End Sub

    ''' <summary>
    ''' Same toggle as Label1_Click, applied to row 2 and Row2Height.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim i As Integer 'simple loop counter
        If Label3.Tag = "+" Then
            Label3.Tag = "-"
            For i = 32 To Row2Height
                TableLayoutPanel1.RowStyles.Item(2).Height() = i
                Application.DoEvents()
            Next
        Else
            For i = Row2Height To 32 Step -1
                TableLayoutPanel1.RowStyles.Item(2).Height() = i
                Application.DoEvents()
            Next
            Label3.Tag = "+"
        End If
        Label3.Refresh()
    End Sub

    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        DoRename()
    End Sub

    Private Sub ConvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertToolStripMenuItem.Click
        DoConvert()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        MultiDelete()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' The context menu opens only with a selection, so SelectedItems(0) exists. The full path
        ' is quoted so a name with spaces stays one argument to Explorer.
        Dim filename As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.CurrentDirectory, ListView1.SelectedItems(0).Text)
        System.Diagnostics.Process.Start("explorer.exe", """" & filename & """")
    End Sub

    Private Sub PathToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathToClipboardToolStripMenuItem.Click
        ' Copies the full path of the first selected item, built from the current directory and
        ' the item text.
        Dim filename As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.CurrentDirectory, ListView1.SelectedItems(0).Text)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(filename)
    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub
End Class
