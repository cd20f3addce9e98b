Imports Confetti

Public Class ConfettiTests
    ''' <summary>
    ''' Builds a Point3d inline so the tests can state expected points and compare them with
    ''' Assert.Equal.
    ''' </summary>
    Private Shared Function P(ByVal x As Single, ByVal y As Single, ByVal z As Single) As Point3d
        Dim v As Point3d
        v.x = x : v.y = y : v.z = z
        Return v
    End Function

    ''' <summary>
    ''' Renders the current frame off screen by calling the form's private Paint handler with a
    ''' Graphics on a black bitmap the size of the client area, so frames can be compared pixel by
    ''' pixel.
    ''' </summary>
    Private Shared Function Snapshot(ByVal form As Form1) As Bitmap
        Dim picture As New Bitmap(form.ClientSize.Width, form.ClientSize.Height)
        Using g As Graphics = Graphics.FromImage(picture)
            g.Clear(Color.Black)
            CallPrivate(form, "Form1_Paint", form, New PaintEventArgs(g, form.ClientRectangle))
        End Using
        Return picture
    End Function

    ''' <summary>
    ''' Sums the distances of triangle j's three vertices (j, j + 1, j + 2) from (0, 0, -300); a
    ''' larger sum marks a farther triangle. j + 2 must be inside the array.
    ''' </summary>
    Private Shared Function Far(ByVal points() As Point3d, ByVal j As Integer) As Single
        Return Distance_3d(points(j).x, points(j).y, points(j).z, 0, 0, -300) + _
               Distance_3d(points(j + 1).x, points(j + 1).y, points(j + 1).z, 0, 0, -300) + _
               Distance_3d(points(j + 2).x, points(j + 2).y, points(j + 2).z, 0, 0, -300)
    End Function

    <Fact>
    Sub TwoTicksMoveAndRedrawTheConfetti()
        Using form As New Form1
            form.Show()
            ' Clone gives a separate array of Point3d values, so the ticks that move the live
            ' points leave this copy as it was.
            Dim before As Point3d() = CType(form.points.Clone(), Point3d())
            Dim first As Bitmap = Snapshot(form)
            CallPrivate(form, "Timer1_Tick", form, EventArgs.Empty)
            CallPrivate(form, "Timer1_Tick", form, EventArgs.Empty)
            Dim second As Bitmap = Snapshot(form)

            Assert.NotEqual(before, form.points)
            Dim lit, changed As Integer
            ' Samples every second pixel in each direction, a quarter of the GetPixel calls; lit
            ' counts non-black pixels in the second frame and changed counts pixels that differ
            ' between the frames.
            For y As Integer = 0 To first.Height - 1 Step 2
                For x As Integer = 0 To first.Width - 1 Step 2
                    If second.GetPixel(x, y).ToArgb() <> Color.Black.ToArgb() Then lit += 1
                    If second.GetPixel(x, y) <> first.GetPixel(x, y) Then changed += 1
                Next
            Next
            Assert.True(lit > 100, "pieces drawn: " & lit)
            Assert.True(changed > 0)
            ' painted back to front: no triangle is nearer the viewer than the next one
            For j As Integer = 0 To form.points.Length - 6 Step 3
                Assert.True(Far(form.points, j) >= Far(form.points, j + 3))
            Next
        End Using
    End Sub

    <Fact>
    Sub ApplyTransformationScalesThenTurnsThenMoves()
        Dim shape() As Point3d = {P(1, 0, 0)}
        Dim moved(0) As Point3d
        ' Scaling by 2 gives (2, 0, 0), then the move adds 5 on x, giving (7, 0, 0); moving before
        ' scaling would give (12, 0, 0).
        ApplyTransformation(5, 0, 0, 0, 0, 0, 2, 2, 2, shape, moved)
        Assert.Equal(P(7, 0, 0), moved(0))

        shape(0) = P(0, 1, 0)
        ' A 90-degree first angle carries (0, 1, 0) onto (0, 0, 1), a turn about the x axis; the
        ' checks allow four decimals because sine and cosine are not exact in floating point.
        ApplyTransformation(0, 0, 0, 90, 0, 0, 1, 1, 1, shape, moved)
        Assert.Equal(0, moved(0).x, 4)
        Assert.Equal(0, moved(0).y, 4)
        Assert.Equal(1, moved(0).z, 4)
    End Sub

    <Fact>
    Sub ZSortPutsTheFarthestTriangleFirstWithItsNormals()
        Dim points() As Point3d = {P(0, 0, 1), P(1, 0, 1), P(0, 1, 1), P(0, 0, 50), P(1, 0, 50), P(0, 1, 50)}
        Dim normals() As Point3d = {P(1, 0, 0), P(0, 0, 0), P(0, 0, 0), P(0, 1, 0), P(0, 0, 0), P(0, 0, 0)}
        ' The triangles lie at z = 1 and z = 50, seen from the origin. The normals must travel
        ' with their triangle, so the far triangle's (0, 1, 0) ends at index 0.
        ZSort(P(0, 0, 0), points, normals, points.Length)
        Assert.Equal(50, points(0).z)
        Assert.Equal(1, points(3).z)
        Assert.Equal(P(0, 1, 0), normals(0))
        Assert.Equal(P(1, 0, 0), normals(3))
    End Sub

    <Fact>
    Sub CrossProductFollowsTheOrderOfItsArguments()
        Assert.Equal(P(0, 0, 1), CrossProduct(P(1, 0, 0), P(0, 1, 0)))
        Assert.Equal(P(0, 0, -1), CrossProduct(P(0, 1, 0), P(1, 0, 0)))
    End Sub

    <Fact>
    Sub NormalizeLeavesAZeroVectorAlone()
        Dim v As Point3d = P(0, 0, 0)
        ' A zero vector has zero length and must stay zero; (3, 0, 4) has length 5 and becomes
        ' (0.6, 0, 0.8).
        NORMALIZE(v)
        Assert.Equal(P(0, 0, 0), v)
        v = P(3, 0, 4)
        NORMALIZE(v)
        Assert.Equal(1, LENGTH(v), 4)
    End Sub
End Class
