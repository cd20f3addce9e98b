Imports Browser

' The browser as the program joins it: the default VisualBrowser and dialogs, in a folder of
' small images the test makes, on the host stand-in.
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the system temp folder; the GUID keeps parallel or
    ''' leftover runs apart, and xUnit builds a new instance, and so runs this constructor and
    ''' Dispose, for every test.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "browser-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly pics As String = Path.Combine(root, "pics")
    Private ReadOnly hostTemp As String = Path.Combine(root, "host")

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(pics, "sub"))
        ' HostEditor reads HOST_TEMP when it resolves its temp folder, so the favourites file
        ' checked later lands inside root; HOST_OUTPUT keeps the image written on refresh inside
        ' root too, so Dispose removes both.
        Environment.SetEnvironmentVariable("HOST_TEMP", hostTemp)
        Environment.SetEnvironmentVariable("HOST_OUTPUT", Path.Combine(root, "host-output.png"))
        ' The folder holds seven browsable entries (the sub folder and six images in five formats
        ' plus a Targa); notes.txt is the only entry the tests never find listed, which is why a
        ' fresh listing counts seven.
        SaveImage("a.jpg", 120, 80, Imaging.ImageFormat.Jpeg)
        SaveImage("b.png", 30, 60, Imaging.ImageFormat.Png)
        SaveImage("c.bmp", 20, 20, Imaging.ImageFormat.Bmp)
        SaveImage("d.gif", 20, 20, Imaging.ImageFormat.Gif)
        SaveImage("e.tif", 20, 20, Imaging.ImageFormat.Tiff)
        File.WriteAllBytes(Path.Combine(pics, "f.tga"), Targa(2, 2, 24, 0))
        File.WriteAllText(Path.Combine(pics, "notes.txt"), "not an image")
        ' The browser lists the current directory, and the tests use bare file names relative to
        ' it.
        ChDir(pics)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the default instances disposes them, so the next test's access through My.Forms
        ' gets fresh forms instead of ones left in this test's folder.
        For Each form As Form In {Global.Browser.My.MyProject.Forms.VisualBrowser, Global.Browser.My.MyProject.Forms.Delete}
            form.Close()
        Next
        ' The current directory lies inside root, so it has to move out before root and everything
        ' in it is deleted.
        ChDir(Path.GetTempPath())
        Directory.Delete(root, True)
    End Sub

    Private Sub SaveImage(ByVal name As String, ByVal w As Integer, ByVal h As Integer, ByVal format As Imaging.ImageFormat)
        ' A solid orange fill lets the thumbnail test tell image pixels (red above 200, blue below
        ' 60) from grey padding.
        Using image As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.Orange)
            End Using
            image.Save(Path.Combine(pics, name), format)
        End Using
    End Sub

    ' An uncompressed true-colour Targa (type 2) of w x h, origin 0, 0: the first stored row is
    ' red, the rest blue; descriptor &H20 means the rows are stored top-down.
    Private Shared Function Targa(ByVal w As Integer, ByVal h As Integer, ByVal bits As Byte, ByVal descriptor As Byte) As Byte()
        ' Width and height follow as two-byte values, then the depth and descriptor bytes, making
        ' an 18-byte header: 12 + 2 + 2 + 1 + 1.
        Dim bytes As New List(Of Byte)({0, 0, 2, 0, 0, 0, 0, 0, 0, 0, 0, 0})
        bytes.AddRange(BitConverter.GetBytes(CShort(w)))
        bytes.AddRange(BitConverter.GetBytes(CShort(h)))
        bytes.Add(bits)
        bytes.Add(descriptor)
        For y As Integer = 0 To h - 1
            For x As Integer = 0 To w - 1
                ' Pixels are stored blue, green, red, so {0, 0, 255} is red and {255, 0, 0} is
                ' blue; at 32 bits each pixel gets a fourth byte of 128.
                bytes.AddRange(If(y = 0, {CByte(0), CByte(0), CByte(255)}, {CByte(255), CByte(0), CByte(0)}))
                If bits = 32 Then bytes.Add(128)
            Next
        Next
        Return bytes.ToArray()
    End Function

    Private Shared Function OpenBrowser() As VisualBrowser
        Dim form As VisualBrowser = Global.Browser.My.MyProject.Forms.VisualBrowser
        ' Showing the form runs its Load, after which the tests expect the current folder already
        ' listed.
        form.Show()
        Return form
    End Function

    Private Shared Function Item(ByVal form As VisualBrowser, ByVal name As String) As ListViewItem
        For Each entry As ListViewItem In form.ListView1.Items
            ' Returns Nothing when no entry has that text, which the tests use to prove a file has
            ' left the list.
            If entry.Text = name Then Return entry
        Next
        Return Nothing
    End Function

    Private Shared Sub SelectOnly(ByVal form As VisualBrowser, ByVal ParamArray names() As String)
        For Each entry As ListViewItem In form.ListView1.Items
            ' Every other entry is deselected, so the selection is exactly the given names;
            ' selecting also drives the preview panel.
            entry.Selected = names.Contains(entry.Text)
        Next
    End Sub

    ' Answers the next message box the code shows with the button of that text; the timer stops
    ' once it has.
    Private Shared Function Answer(ByVal button As String) As Timer
        ' A message box is modal and blocks the click that raised it, but a forms timer still
        ' ticks through the box's own message loop, so it can press the button; the ampersand of a
        ' mnemonic is removed before comparing.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       For Each c As Control In open.Controls
                                           If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = button Then
                                               timer.Stop()
                                               CType(c, Button).PerformClick()
                                               Exit Sub
                                           End If
                                       Next
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Sub ListsFoldersThenImagesInTheirGroupsWithThumbnails()
        ' A read-only folder is added to check that it is still listed as a folder in group 0.
        Directory.CreateDirectory("locked")
        File.SetAttributes("locked", FileAttributes.Directory Or FileAttributes.ReadOnly)
        Dim form As VisualBrowser = OpenBrowser()
        Dim names As New List(Of String)
        For Each entry As ListViewItem In form.ListView1.Items
            names.Add(entry.Text & ":" & form.ListView1.Groups.IndexOf(entry.Group))
        Next
        ' The sort key maps "sub" to an empty string so it comes first and orders the rest by
        ' text; the numbers are group indexes per extension, such as 3 for jpg and 7 for tga.
        Assert.Equal({"sub:0", "a.jpg:3", "b.png:5", "c.bmp:1", "d.gif:2", "e.tif:6", "f.tga:7", "locked:0"}, _
                     names.OrderBy(Function(n) If(n.StartsWith("sub"), "", n)).ToArray())
        ' One thumbnail per entry, folders included.
        Assert.Equal(form.ListView1.Items.Count, form.ImageList1.Images.Count)
        ' a.jpg's thumb is fitted into 80 x 80 with grey bars: 80 x 53 of orange
        Dim thumb As Bitmap = CType(form.ImageList1.Images(Item(form, "a.jpg").ImageIndex), Bitmap)
        ' For 120 x 80 fitted to 80 wide, the height is 80 * 80 / 120 = 53, leaving about 13 grey
        ' rows above and below, so row 5 is in a bar and row 40 in the picture.
        Assert.Equal(Color.Gray.ToArgb(), thumb.GetPixel(40, 5).ToArgb())
        Assert.True(thumb.GetPixel(40, 40).R > 200 And thumb.GetPixel(40, 40).B < 60)
    End Sub

    <Fact>
    Sub NavigatesByFolderUpAddressBoxLinksAndVolumes()
        Dim form As VisualBrowser = OpenBrowser()
        SelectOnly(form, "sub")
        ' The handler is called directly; it acts on the selected entry, so the mouse position
        ' passed is zero.
        CallPrivate(form, "ListView1_MouseDoubleClick", form.ListView1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal(Path.Combine(pics, "sub"), CurDir())
        ' The sub folder was created empty.
        Assert.Equal(0, form.ListView1.Items.Count)
        form.ToolStripButton2.PerformClick()                               ' up
        Assert.Equal(pics, CurDir())
        Assert.Equal(pics, form.ToolStripTextBox2.Text)

        form.ToolStripTextBox2.Text = Path.Combine(pics, "sub")
        ' Leaving the address box navigates to its text; for a folder that does not exist the box
        ' falls back to the current folder and the directory stays where it was.
        CallPrivate(form, "ToolStripTextBox2_Leave", form, EventArgs.Empty)
        Assert.Equal(Path.Combine(pics, "sub"), CurDir())
        form.ToolStripTextBox2.Text = Path.Combine(pics, "nowhere")
        CallPrivate(form, "ToolStripTextBox2_Leave", form, EventArgs.Empty)
        Assert.Equal(Path.Combine(pics, "sub"), form.ToolStripTextBox2.Text)

        ' The pictures link is expected to follow XDG_PICTURES_DIR, which the test points at its
        ' own folder.
        Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", pics)
        CallPrivate(form, "LinkLabel5_LinkClicked", form.LinkLabel5, New LinkLabelLinkClickedEventArgs(Nothing))
        Assert.Equal(pics, CurDir())

        CallPrivate(form, "LinkLabel6_LinkClicked", form.LinkLabel6, New LinkLabelLinkClickedEventArgs(Nothing))
        Assert.Equal("Computer", form.ToolStripTextBox2.Text)
        Assert.True(form.ListView1.Items.Count > 0)
        ' The volume list puts every entry in group 8.
        Assert.True(form.ListView1.Items.Cast(Of ListViewItem).All(Function(v) form.ListView1.Groups.IndexOf(v.Group) = 8))
        form.ToolStripButton2.PerformClick()                               ' no way up from Computer
        Assert.Equal("Computer", form.ToolStripTextBox2.Text)
        ' the volume "/" has no drive letter; double-clicking it lists its root with no message
        form.ListView1.Items.Cast(Of ListViewItem).First(Function(v) v.Text.EndsWith("(/)")).Selected = True
        Dim message As Timer = Answer("OK")
        CallPrivate(form, "ListView1_MouseDoubleClick", form.ListView1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' Answer's timer stops only once it has clicked a button, so a still-enabled timer shows
        ' that no message box appeared; it is stopped next so it cannot answer a later box.
        Assert.True(message.Enabled)
        message.Stop()
        ' Going through the Drives module, "/" starts with no letter, so it is made current by
        ' changing directory to it.
        Assert.Equal("/", CurDir())
        Assert.Equal("/", form.ToolStripTextBox2.Text)
        Assert.NotNull(Item(form, "usr"))
    End Sub

    <Fact>
    Sub FavoritesAreAddedVisitedAndKeptForTheNextStart()
        Dim form As VisualBrowser = OpenBrowser()
        ' The first favourite is the starting folder, taken while the address box still shows it.
        form.AddCurrentPathAsFavorite.PerformClick()
        ChDir(Path.Combine(pics, "sub"))
        ' The address box is set by hand because ChDir alone does not pass through the browser's
        ' navigation.
        form.ToolStripTextBox2.Text = CurDir()
        form.AddCurrentPathAsFavorite.PerformClick()
        ' Favourites are kept in the host's temp folder, which HOST_TEMP placed inside root.
        Assert.True(File.Exists(Path.Combine(hostTemp, "Vbrowse.fav")))
        form.Close()

        form = OpenBrowser()                                                   ' a new start
        ' The entries after the first two are the favourites, in the order they were added.
        Dim entries = form.ToolStripDropDownButton.DropDownItems.Cast(Of ToolStripItem).Skip(2).Select(Function(i) i.Text).ToArray()
        Assert.Equal({pics, Path.Combine(pics, "sub")}, entries)
        CallPrivate(form, "ToolStripDropDownButton_DropDownItems_DropDownItemClicked", form.ToolStripDropDownButton, _
                    New ToolStripItemClickedEventArgs(form.ToolStripDropDownButton.DropDownItems(2)))
        Assert.Equal(pics, CurDir())
        ' Clicking the first favourite lists pics again: sub plus six images.
        Assert.Equal(7, form.ListView1.Items.Count)
    End Sub

    <Fact>
    Sub ViewsFromBothMenusAndGroupsOnOff()
        Dim form As VisualBrowser = OpenBrowser()
        Dim menus As New Dictionary(Of ToolStripMenuItem, View) From {
            {form.SmallIconToolStripMenuItem, View.SmallIcon}, {form.TileToolStripMenuItem, View.Tile},
            {form.ListToolStripMenuItem, View.List}, {form.DetailsToolStripMenuItem, View.Details},
            {form.LargeIconToolStripMenuItem, View.LargeIcon}, {form.SmallIconToolStripMenuItem1, View.SmallIcon},
            {form.TileToolStripMenuItem1, View.Tile}, {form.ListToolStripMenuItem1, View.List},
            {form.LargeIconToolStripMenuItem1, View.LargeIcon}}
        ' Both the menu items and their copies whose names end in 1 must set the same view.
        For Each pair In menus
            pair.Key.PerformClick()
            Assert.Equal(pair.Value, form.ListView1.View)
        Next
        For Each groups As ToolStripMenuItem In {form.ShowGroupsToolStripMenuItem, form.ShowGroupsToolStripMenuItem1}
            ' The click handler is called directly after Checked is set, so the test fixes the
            ' state the handler reads.
            groups.Checked = False
            CallPrivate(form, groups.Name & "_Click", groups, EventArgs.Empty)
            Assert.False(form.ListView1.ShowGroups)
            groups.Checked = True
            CallPrivate(form, groups.Name & "_Click", groups, EventArgs.Empty)
            Assert.True(form.ListView1.ShowGroups)
        Next
    End Sub

    <Fact>
    Sub RefreshAndReloadThumbnailsRereadTheFolder()
        Dim form As VisualBrowser = OpenBrowser()
        SaveImage("g.png", 10, 10, Imaging.ImageFormat.Png)
        ' F5 released over the list rereads the folder and picks up the new file.
        CallPrivate(form, "ListView1_KeyUp", form.ListView1, New KeyEventArgs(Keys.F5))
        Assert.NotNull(Item(form, "g.png"))
        File.Delete(Path.Combine(pics, "g.png"))
        form.ToolStripMenuItem1.PerformClick()
        Assert.Null(Item(form, "g.png"))
        ' a.jpg is rewritten so that reloading thumbnails has to read it again; g.png is gone, so
        ' the count is back to seven.
        SaveImage("a.jpg", 120, 80, Imaging.ImageFormat.Jpeg)
        form.ReloadThumbnailsToolStripMenuItem.PerformClick()
        Assert.Equal(7, form.ListView1.Items.Count)
    End Sub

    <Fact>
    Sub SelectingAnImageShowsItsPreviewAndSize()
        Dim form As VisualBrowser = OpenBrowser()
        SelectOnly(form, "a.jpg")
        Assert.Equal("Width 120" & vbCrLf & "Height 80" & vbCrLf & "Pixel format Format24bppRgb", form.Label4.Text)
        Assert.Equal(New Size(120, 80), form.PictureBox2.Image.Size)
        Dim first As Image = form.PictureBox2.Image
        SelectOnly(form, "f.tga")
        ' Reading Width of a disposed GDI+ image throws ArgumentException, which proves the old
        ' preview was disposed when the selection changed.
        Assert.Throws(Of ArgumentException)(Function() first.Width)           ' the last preview is released
        ' Only the size is checked for the Targa, not its pixel format.
        Assert.StartsWith("Width 2" & vbCrLf & "Height 2", form.Label4.Text)
    End Sub

    <Fact>
    Sub TargaRowsFollowTheOriginAndBothDepthsRead()
        ' With descriptor 0 the first stored row ends up at the bottom, y = 2 of 3; with &H20 it
        ' is at the top, y = 0; both depths must give the same result.
        For Each bits As Byte In {24, 32}
            File.WriteAllBytes("bottomup.tga", Targa(2, 3, bits, 0))
            File.WriteAllBytes("topdown.tga", Targa(2, 3, bits, &H20))
            Using bottomUp As Bitmap = LoadTarga("bottomup.tga"), topDown As Bitmap = LoadTarga("topdown.tga")
                Assert.Equal(New Size(2, 3), bottomUp.Size)
                Assert.Equal(Color.Red.ToArgb(), bottomUp.GetPixel(1, 2).ToArgb())   ' first stored row at the bottom
                Assert.Equal(Color.Blue.ToArgb(), bottomUp.GetPixel(1, 0).ToArgb())
                Assert.Equal(Color.Red.ToArgb(), topDown.GetPixel(1, 0).ToArgb())
            End Using
        Next
        ' Three bytes are shorter than the 18-byte header, so the 40 x 60 placeholder comes back.
        File.WriteAllBytes("broken.tga", {0, 0, 0})                          ' no image: the placeholder
        Assert.Equal(New Size(40, 60), LoadTarga("broken.tga").Size)
    End Sub

    <Fact>
    Sub LoadFromFileGivesThePlaceholderForAFileThatIsNoImage()
        Dim form As VisualBrowser = OpenBrowser()
        File.WriteAllText("broken.png", "junk")
        ' An unreadable file yields a bitmap the size of the CantLoadImage picture instead of an
        ' exception.
        Using loaded As Bitmap = form.LoadFromFile("broken.png")
            Assert.Equal(form.CantLoadImage.Image.Size, loaded.Size)
        End Using
        CallPrivate(form, "ToolStripMenuItem1_Click", form, EventArgs.Empty)
        Assert.NotNull(Item(form, "broken.png"))                             ' still listed
    End Sub

    <Fact>
    Sub RenamesOneByLabelAndSeveralWithBatchRename()
        Dim form As VisualBrowser = OpenBrowser()
        ' Index and new label are passed as the list would after an in-place edit of c.bmp.
        Dim edit As New LabelEditEventArgs(Item(form, "c.bmp").Index, "cat.bmp")
        CallPrivate(form, "ListView1_AfterLabelEdit", form.ListView1, edit)
        Assert.True(edit.CancelEdit)                                         ' the rebuilt list keeps its labels
        Assert.True(File.Exists("cat.bmp"))
        Assert.NotNull(Item(form, "cat.bmp"))

        ' The folder is selected to show that it keeps its name and takes no number: a.jpg becomes
        ' holiday1.jpg and b.png holiday2.png.
        SelectOnly(form, "a.jpg", "b.png", "sub")
        Dim dialog As BatchRename = Global.Browser.My.MyProject.Forms.BatchRename
        dialog.Show()
        dialog.TextBox1.Text = "holiday"
        dialog.Button1.PerformClick()
        Assert.True(File.Exists("holiday1.jpg"))
        Assert.True(File.Exists("holiday2.png"))
        Assert.True(Directory.Exists("sub"))
        Assert.False(File.Exists("a.jpg"))
        dialog.Close()
    End Sub

    <Fact>
    Sub ConvertsTheSelectionIncludingJpegAtTheChosenQuality()
        Dim form As VisualBrowser = OpenBrowser()
        SelectOnly(form, "b.png", "f.tga")
        Dim dialog As Convert = Global.Browser.My.MyProject.Forms.Convert
        dialog.Show()
        ' Setting the text is expected to select the matching entry, since Convert picks the
        ' format by SelectedIndex and the extension by Text.
        dialog.ComboBox1.Text = "bmp"
        dialog.Button1.PerformClick()
        Assert.Equal(New Size(30, 60), Image.FromFile(Path.Combine(pics, "b.bmp")).Size)
        ' The Targa goes through LoadFromFile, so its 2 x 2 size survives the conversion.
        Assert.Equal(New Size(2, 2), Image.FromFile(Path.Combine(pics, "f.bmp")).Size)

        ' Seeded random noise compresses poorly, so the JPEG size clearly follows the quality; a
        ' flat orange image would not show it.
        Dim random As New Random(1)
        Using noise As New Bitmap(64, 64)
            For y As Integer = 0 To 63
                For x As Integer = 0 To 63
                    noise.SetPixel(x, y, Color.FromArgb(random.Next(256), random.Next(256), random.Next(256)))
                Next
            Next
            noise.Save(Path.Combine(pics, "noise.png"))
        End Using
        ' Refreshing lists noise.png so it can be selected.
        CallPrivate(form, "ToolStripMenuItem1_Click", form, EventArgs.Empty)
        SelectOnly(form, "noise.png")
        Dim sizes As New List(Of Long)
        ' Both passes write the same noise.jpg, and its length is read after each, first at
        ' quality 5, then at 95.
        For Each quality As Integer In {5, 95}
            dialog.ComboBox1.Text = "jpg"
            dialog.NumericUpDown1.Value = quality
            dialog.Button1.PerformClick()
            sizes.Add(New FileInfo(Path.Combine(pics, "noise.jpg")).Length)
        Next
        Assert.True(sizes(0) < sizes(1))
        dialog.Close()
    End Sub

    <Fact>
    Sub SaveJpegRefusesAQualityOutsideZeroToHundred()
        ' Quality runs from 0 to 100 inclusive: 101 and -1 throw, 100 saves.
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() SaveJpeg("x.jpg", New Bitmap(2, 2), 101))
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() SaveJpeg("x.jpg", New Bitmap(2, 2), -1))
        SaveJpeg("x.jpg", New Bitmap(2, 2), 100)
        Assert.True(File.Exists("x.jpg"))
    End Sub

    <Fact>
    Sub DeleteRemovesFilesAndAFolderOnlyAfterYes()
        Dim form As VisualBrowser = OpenBrowser()
        SelectOnly(form, "a.jpg", "sub")
        Dim dialog As Delete = Global.Browser.My.MyProject.Forms.Delete
        dialog.Show()
        Assert.Equal(2, dialog.TreeView1.Nodes.Count)
        ' The folder node carries image index 1.
        Assert.Equal(1, dialog.TreeView1.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "sub").ImageIndex)
        ' The question is only about the folder: the file is deleted anyway, and "No" keeps the
        ' folder.
        Answer("No")
        dialog.Button1.PerformClick()
        Assert.False(File.Exists("a.jpg"))
        Assert.True(Directory.Exists("sub"))
        dialog.Close()

        ' The list is reread because a.jpg no longer exists.
        CallPrivate(form, "ToolStripMenuItem1_Click", form, EventArgs.Empty)
        SelectOnly(form, "sub")
        dialog = Global.Browser.My.MyProject.Forms.Delete
        dialog.Show()
        Answer("Yes")
        dialog.Button1.PerformClick()
        Assert.False(Directory.Exists("sub"))
    End Sub

    <Fact>
    Sub DropsMoveIntoAFolderAndCopyIntoTheCurrentOne()
        Dim form As VisualBrowser = OpenBrowser()
        Dim folderItem As ListViewItem = Item(form, "sub")
        ' DragEventArgs carries screen coordinates, so a point five pixels inside the folder entry
        ' is converted to the screen, making the drop land on that folder.
        Dim over As Point = form.ListView1.PointToScreen(New Point(folderItem.Bounds.X + 5, folderItem.Bounds.Y + 5))
        Dim moved As New DataObject(DataFormats.FileDrop, {pics & "\a.jpg"})
        CallPrivate(form, "ListView1_DragOver", form.ListView1, New DragEventArgs(moved, 0, over.X, over.Y, DragDropEffects.All, DragDropEffects.None))
        ' A drop onto a folder with Move takes the file out of the current folder.
        CallPrivate(form, "ListView1_DragDrop", form.ListView1, New DragEventArgs(moved, 0, over.X, over.Y, DragDropEffects.All, DragDropEffects.Move))
        Assert.True(File.Exists(Path.Combine(pics, "sub", "a.jpg")))
        Assert.False(File.Exists("a.jpg"))

        ChDir("sub")
        CallPrivate(form, "ToolStripMenuItem1_Click", form, EventArgs.Empty)
        Dim copied As New DataObject(DataFormats.FileDrop, {pics & "\b.png"})
        ' Key state 8 is the Ctrl key; at -100, -100 the drop is over no entry, so the file is
        ' copied into the current folder, now sub, and the original stays.
        CallPrivate(form, "ListView1_DragOver", form.ListView1, New DragEventArgs(copied, 8, -100, -100, DragDropEffects.All, DragDropEffects.None))
        CallPrivate(form, "ListView1_DragDrop", form.ListView1, New DragEventArgs(copied, 8, -100, -100, DragDropEffects.All, DragDropEffects.Copy))
        Assert.True(File.Exists(Path.Combine(pics, "sub", "b.png")))
        Assert.True(File.Exists(Path.Combine(pics, "b.png")))
        Assert.NotNull(Item(form, "b.png"))
    End Sub

    <Fact>
    Sub DoubleClickingAnImageHandsItToTheHostAndCloses()
        Dim form As VisualBrowser = OpenBrowser()
        SelectOnly(form, "b.png")
        ' Opening an image hands it to the host and closes the browser.
        CallPrivate(form, "ListView1_MouseDoubleClick", form.ListView1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(form.IsDisposed)
        ' HostEditor keeps its buffers in Shared fields, so a new instance sees the image b.png
        ' loaded, 30 x 60.
        Assert.Equal(30, New Host.HostEditor().Dog_BufferWidth())
        Assert.Equal(60, New Host.HostEditor().Dog_BufferHeight())
    End Sub

    <Fact>
    Sub ContextMenuOpensExplorerAndCopiesThePath()
        Dim form As VisualBrowser = OpenBrowser()
        Dim log As String = Path.Combine(root, "explorer.log")
        Environment.SetEnvironmentVariable("EXPLORER_LOG", log)
        ' The stubs folder is put first on PATH, so the explorer program found there is run; the
        ' test expects it to write the path it was given to the file named by EXPLORER_LOG.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../stubs")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        SelectOnly(form, "b.png")
        form.ToolStripMenuItem2.PerformClick()
        ' The program runs on its own, so the test waits up to 50 times 100 ms, five seconds, for
        ' the log to appear.
        For wait As Integer = 1 To 50
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Path.Combine(pics, "b.png"), File.ReadAllText(log).Trim())
        form.PathToClipboardToolStripMenuItem.PerformClick()
        Assert.Equal(Path.Combine(pics, "b.png"), Clipboard.GetText())
    End Sub

    <Fact>
    Sub PanelHeadersCollapseAndOpenTheirPanels()
        Dim form As VisualBrowser = OpenBrowser()
        ' Each of the three headers collapses its row to a height of 32 on the first click and
        ' restores the height it had on the second.
        For Each row As Integer In {0, 1, 2}
            Dim header As Label = {form.Label1, form.Label2, form.Label3}(row)
            Dim opened As Single = form.TableLayoutPanel1.RowStyles(row).Height
            CallPrivate(form, header.Name & "_Click", header, EventArgs.Empty)
            Assert.Equal(32, form.TableLayoutPanel1.RowStyles(row).Height)
            CallPrivate(form, header.Name & "_Click", header, EventArgs.Empty)
            Assert.Equal(opened, form.TableLayoutPanel1.RowStyles(row).Height)
        Next
    End Sub
End Class
