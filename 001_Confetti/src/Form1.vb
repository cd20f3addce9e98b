Public Class Form1
    'Purpose  : Animates falling confetti; every piece is a triangle moved, lit and sorted
    '           through the _3D_stuff module.

    Const Pieces As Integer = 80
    Const Room As Single = 100          ' pieces live in a cube from -Room to Room
    Const ViewerDistance As Single = 300

    ' The piece's own triangle, and where it is and how it is turned.
    Dim shape(Pieces - 1)() As Point3d
    Dim place(Pieces - 1) As Point3d
    Dim turn(Pieces - 1) As Point3d     ' heading, pitch, bank in degrees
    Dim spin(Pieces - 1) As Point3d
    Dim colour(Pieces - 1) As Point3d   ' red, green, blue from 0 to 1

    ' The transformed triangles, three points a piece. ZSort swaps the three normal slots with
    ' their triangle, so the first holds the normal and the second the piece's colour.
    Friend points(Pieces * 3 - 1) As Point3d
    Friend normals(Pieces * 3 - 1) As Point3d

    Dim viewer As Point3d
    Dim light As Point3d

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, k As Integer

        Randomize()
        viewer.z = -ViewerDistance
        light.x = -0.5 : light.y = -1 : light.z = -1
        NORMALIZE(light)
        For i = 0 To Pieces - 1
            ReDim shape(i)(2)
            For k = 0 To 2
                shape(i)(k).x = NewRnd(10)
                shape(i)(k).y = NewRnd(10)
            Next
            place(i).x = NewRnd(Room)
            place(i).y = NewRnd(Room)
            place(i).z = NewRnd(Room)
            turn(i).x = NewRnd(180) : turn(i).y = NewRnd(180) : turn(i).z = NewRnd(180)
            spin(i).x = NewRnd(8) : spin(i).y = NewRnd(8) : spin(i).z = NewRnd(8)
            colour(i).x = Rnd() : colour(i).y = Rnd() : colour(i).z = Rnd()
        Next
        MoveConfetti()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        MoveConfetti()
        Me.Invalidate()
    End Sub

    Private Sub MoveConfetti()
        Dim i As Integer
        Dim moved(2) As Point3d

        For i = 0 To Pieces - 1
            turn(i).x += spin(i).x : turn(i).y += spin(i).y : turn(i).z += spin(i).z
            place(i).y += 1.5
            ' a piece that falls out of view comes back in at the top
            If place(i).y > Room Then
                place(i).y = -Room
                place(i).x = NewRnd(Room)
            End If
            ApplyTransformation(place(i).x, place(i).y, place(i).z, turn(i).x, turn(i).y, turn(i).z, 1, 1, 1, shape(i), moved)
            Array.Copy(moved, 0, points, i * 3, 3)

            normals(i * 3) = CalculateNormal(moved(0), moved(1), moved(2))
            NORMALIZE(normals(i * 3))
            normals(i * 3 + 1) = colour(i)
        Next
        ZSort(viewer, points, normals, points.Length)
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim j, k As Integer
        Dim shade As Single
        Dim c As Point3d
        Dim corners(2) As PointF
        Dim scale As Single = Math.Min(ClientSize.Width, ClientSize.Height) * 1.2!

        For j = 0 To points.Length - 1 Step 3
            ' both sides of a piece of paper catch the light
            shade = 0.25! + 0.75! * Math.Abs(DotProduct(normals(j), light))
            c = normals(j + 1)
            For k = 0 To 2
                corners(k).X = ClientSize.Width / 2 + points(j + k).x * scale / (points(j + k).z - viewer.z)
                corners(k).Y = ClientSize.Height / 2 + points(j + k).y * scale / (points(j + k).z - viewer.z)
            Next
            Using brush As New SolidBrush(Color.FromArgb(CInt(255 * c.x * shade), CInt(255 * c.y * shade), CInt(255 * c.z * shade)))
                e.Graphics.FillPolygon(brush, corners)
            End Using
        Next
    End Sub
End Class
