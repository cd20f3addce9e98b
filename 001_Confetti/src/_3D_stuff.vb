Module _3D_stuff
    'Purpose  : 3D manipulation functions

    Public Structure Point3d
        Dim x As Single
        Dim y As Single
        Dim z As Single
    End Structure

    Function ComparePoints(ByRef o1 As Point3d, ByRef o2 As Point3d) As Boolean
        Dim precis As Single = 0.001

        ' The axis differences are summed, not checked per axis. Example: offsets of 0.0005 on
        ' each axis total 0.0015, so the points count as different.
        If Math.Abs(o1.x - o2.x) + Math.Abs(o1.y - o2.y) + Math.Abs(o1.z - o2.z) <= precis Then
            Return True
        Else
            Return False
        End If
    End Function
    Sub ZSort(ByVal point As Point3d, ByRef points() As Point3d, ByRef normals() As Point3d, ByVal count As Long)
        Dim d1, d2 As Single
        Dim x, y, z As Single
        Dim i, j As Long

        x = point.x
        y = point.y
        z = point.z

        ' This bubble sort treats the points as triangles of three and orders them by summed
        ' vertex distance, farthest first. count is a number of points, and count \ 3 passes are
        ' made.
        For i = 0 To (count \ 3) - 1
            For j = 0 To count - 4 Step 3
                d1 = Distance_3d(points(j).x, points(j).y, points(j).z, x, y, z)
                d1 = d1 + Distance_3d(points(j + 1).x, points(j + 1).y, points(j + 1).z, x, y, z)
                d1 = d1 + Distance_3d(points(j + 2).x, points(j + 2).y, points(j + 2).z, x, y, z)
                d2 = Distance_3d(points(j + 3).x, points(j + 3).y, points(j + 3).z, x, y, z)
                d2 = d2 + Distance_3d(points(j + 4).x, points(j + 4).y, points(j + 4).z, x, y, z)
                d2 = d2 + Distance_3d(points(j + 5).x, points(j + 5).y, points(j + 5).z, x, y, z)
                If d1 < d2 Then
                    SwapPoints(points(j), points(j + 3))
                    SwapPoints(points(j + 1), points(j + 4))
                    SwapPoints(points(j + 2), points(j + 5))
                    ' Normals are swapped in step with the vertices so each normal stays with its
                    ' triangle.
                    SwapPoints(normals(j), normals(j + 3))
                    SwapPoints(normals(j + 1), normals(j + 4))
                    SwapPoints(normals(j + 2), normals(j + 5))
                End If
            Next
        Next
    End Sub
    Sub SwapPoints(ByRef v1 As Point3d, ByRef v2 As Point3d)
        Dim temp As Point3d

        temp = v1
        v1 = v2
        v2 = temp
    End Sub
    Function AngleOfVector(ByVal v As Point3d, ByVal w As Point3d) As Single
        Dim cosine As Single
        'Purpose  : Returns angle between two vectors
        'Accepts  : Two vectors
        'Returns  : Angle between them
        'Note     : Watch out for a possible value slightly above 1
        '           which would cause the Acos() to fail.

        cosine = v.x * w.x + v.y * w.y + v.z * w.z
        ' The dot product is not divided by the lengths, so both inputs must already be
        ' normalized. The angle is returned in radians.
        AngleOfVector = Math.Acos(cosine)

    End Function
    Function DotProduct(ByVal v As Point3d, ByVal w As Point3d) As Single
        'Purpose  : Returns the dot product of two vectors.
        'Accepts  : Two vectors
        'Returns  : Dot product
        'See Also : CrossProduct

        DotProduct = v.x * w.x + v.y * w.y + v.z * w.z

    End Function
    Function LENGTH(ByVal v As Point3d) As Single
        'Purpose  : Determines the length of a vector
        'Accepts  : Vector
        'Returns  : Length (a scalar)

        LENGTH = (v.x ^ 2 + v.y ^ 2 + v.z ^ 2) ^ (1 / 2)

    End Function
    Sub NORMALIZE(ByRef v As Point3d)
        'Purpose  : Normalizes a vector.
        'Accepts  : Vector v
        'Returns  : n/a
        'Note     : This function changes the passed vector to normalized form

        Dim vlength As Single

        vlength = LENGTH(v)
        ' A zero-length vector is left unchanged rather than divided by zero.
        If vlength <> 0 Then
            v.x = v.x / vlength
            v.y = v.y / vlength
            v.z = v.z / vlength
        End If

    End Sub

    Sub ApplyTransformation(ByVal tx As Single, ByVal ty As Single, ByVal tz As Single, ByVal heading As Single, ByVal pitch As Single, ByVal bank As Single, ByVal scalex As Single, ByVal scaley As Single, ByVal scalez As Single, ByRef oldobject() As Point3d, ByRef newobject() As Point3d)
        Dim a As Single
        Dim i As Integer
        Dim result(,) As Single
        Dim mat1(,) As Single
        Dim mat2(,) As Single
        Dim mat3(,) As Single
        Dim mat4(,) As Single
        Dim mat5(,) As Single
        Dim mat6(,) As Single
        Dim x As Single
        Dim y As Single
        Dim z As Single

        ReDim mat1(3, 3)
        mat1(0, 0) = 1
        mat1(0, 1) = 0
        mat1(0, 2) = 0
        mat1(0, 3) = tx
        mat1(1, 0) = 0
        mat1(1, 1) = 1
        mat1(1, 2) = 0
        mat1(1, 3) = ty
        mat1(2, 0) = 0
        mat1(2, 1) = 0
        mat1(2, 2) = 1
        mat1(2, 3) = tz
        mat1(3, 0) = 0
        mat1(3, 1) = 0
        mat1(3, 2) = 0
        mat1(3, 3) = 1
        mat6 = mat1

        'heading matrix
        a = heading * (Math.PI / 180)
        ' ReDim allocates a fresh array, so mat6 keeps the translation. Without it, mat6 and mat2
        ' would reference the same array and both would end up holding the heading.
        ReDim mat1(3, 3)
        mat1(0, 0) = 1
        mat1(0, 1) = 0
        mat1(0, 2) = 0
        mat1(0, 3) = 0
        mat1(1, 0) = 0
        mat1(1, 1) = Math.Cos(a)
        mat1(1, 2) = -Math.Sin(a)
        mat1(1, 3) = 0
        mat1(2, 0) = 0
        mat1(2, 1) = Math.Sin(a)
        mat1(2, 2) = Math.Cos(a)
        mat1(2, 3) = 0
        mat1(3, 0) = 0
        mat1(3, 1) = 0
        mat1(3, 2) = 0
        mat1(3, 3) = 1
        mat2 = mat1

        'pitch matrix
        a = pitch * (Math.PI / 180)
        ReDim mat1(3, 3)
        mat1(0, 0) = Math.Cos(a)
        mat1(0, 1) = 0
        mat1(0, 2) = Math.Sin(a)
        mat1(0, 3) = 0
        mat1(1, 0) = 0
        mat1(1, 1) = 1
        mat1(1, 2) = 0
        mat1(1, 3) = 0
        mat1(2, 0) = -Math.Sin(a)
        mat1(2, 1) = 0
        mat1(2, 2) = Math.Cos(a)
        mat1(2, 3) = 0
        mat1(3, 0) = 0
        mat1(3, 1) = 0
        mat1(3, 2) = 0
        mat1(3, 3) = 1
        mat3 = mat1

        'bank matrix
        a = bank * (Math.PI / 180)
        ReDim mat1(3, 3)
        mat1(0, 0) = Math.Cos(a)
        mat1(0, 1) = -Math.Sin(a)
        mat1(0, 2) = 0
        mat1(0, 3) = 0
        mat1(1, 0) = Math.Sin(a)
        mat1(1, 1) = Math.Cos(a)
        mat1(1, 2) = 0
        mat1(1, 3) = 0
        mat1(2, 0) = 0
        mat1(2, 1) = 0
        mat1(2, 2) = 1
        mat1(2, 3) = 0
        mat1(3, 0) = 0
        mat1(3, 1) = 0
        mat1(3, 2) = 0
        mat1(3, 3) = 1
        mat4 = mat1

        'scale matrix
        ReDim mat1(3, 3)
        mat1(0, 0) = scalex
        mat1(0, 1) = 0
        mat1(0, 2) = 0
        mat1(0, 3) = 0
        mat1(1, 0) = 0
        mat1(1, 1) = scaley
        mat1(1, 2) = 0
        mat1(1, 3) = 0
        mat1(2, 0) = 0
        mat1(2, 1) = 0
        mat1(2, 2) = scalez
        mat1(2, 3) = 0
        mat1(3, 0) = 0
        mat1(3, 1) = 0
        mat1(3, 2) = 0
        mat1(3, 3) = 1
        mat5 = mat1

        ReDim result(3, 3)

        'start combining matricies
        Array.Copy(mat6, result, 16)

        ' The result is T·H·P·B·S. Applied to a column point, this scales first, then banks,
        ' pitches and heads, and translates last. Reordering these calls changes the outcome.
        combineMatrix(mat2, result)
        combineMatrix(mat3, result)
        combineMatrix(mat4, result)
        combineMatrix(mat5, result)

        ' newobject needs at least as many elements as oldobject. The fourth row is never used
        ' because each matrix keeps a bottom row of 0,0,0,1. Example: scale 2 and tx 5 turn
        ' (1,0,0) into (7,0,0).
        For i = 0 To UBound(oldobject)
            x = oldobject(i).x
            y = oldobject(i).y
            z = oldobject(i).z
            newobject(i).x = x * result(0, 0) + y * result(0, 1) + z * result(0, 2) + result(0, 3)
            newobject(i).y = x * result(1, 0) + y * result(1, 1) + z * result(1, 2) + result(1, 3)
            newobject(i).z = x * result(2, 0) + y * result(2, 1) + z * result(2, 2) + result(2, 3)
        Next i

    End Sub

    ''' <summary>
    ''' Computes newmatrix = newmatrix × matrix, with newmatrix on the left. The product goes into
    ''' tempmatrix first because every output cell reads a whole row of newmatrix, so writing in
    ''' place would corrupt later sums.
    ''' </summary>
    Sub combineMatrix(ByRef matrix(,) As Single, ByRef newmatrix(,) As Single)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim temp As Single
        Dim tempmatrix(3, 3) As Single

        'Combine matrix manipulation routine
        'Combine matrix and matrix newmatrix and return in matrix newmatrix
        'Combines two matricies by mulitplying two 4x4 matrices.
        For j = 0 To 3
            For i = 0 To 3
                temp = 0
                For k = 0 To 3
                    temp = temp + matrix(k, j) * (newmatrix(i, k))
                Next k
                tempmatrix(i, j) = temp
            Next i
        Next j

        For j = 0 To 3
            For i = 0 To 3
                newmatrix(i, j) = tempmatrix(i, j)
            Next i
        Next j

    End Sub


    Function LinearInterpolate(ByVal y1 As Single, ByVal y2 As Single, ByVal mu As Single) As Single
        'Purpose  : Performs linear interpolation between two values
        'Accepts  : Two points (y1,y2) and a fractional distance mu
        '           (a value between 0 and 1).
        'Returns  : The y value which is the fraction mu between y1 and y2.

        ' mu 0 gives y1 and mu 1 gives y2. Example: 10 to 20 at mu 0.25 gives 12.5. A mu outside 0
        ' to 1 extrapolates.
        Return (y1 * (1 - mu)) + (y2 * mu)

    End Function
    Function NewRnd(ByVal max As Single) As Single


        ' Rnd is in [0,1), so the result is in [-max, max). Example: max 5 with Rnd 0.25 gives
        ' -2.5.
        NewRnd = (Rnd() * 2 - 1) * max


    End Function

    Function Distance_3d(ByVal x0 As Single, ByVal y0 As Single, ByVal z0 As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single) As Single
        'returns distance between 2 3d points
        x0 = x1 - x0
        y0 = y1 - y0
        z0 = z1 - z0
        Return Math.Sqrt(x0 * x0 + y0 * y0 + z0 * z0)
    End Function

    ''' <summary>
    ''' The edges run p0→p1 and p1→p2, so the winding order decides which way the normal points. The
    ''' normal is not normalized, and collinear points give zero.
    ''' </summary>
    Function CalculateNormal(ByVal p0 As Point3d, ByVal p1 As Point3d, ByVal p2 As Point3d) As Point3d
        Dim tempVa, tempVb As Point3d

        ' Calculate A and B vectors

        tempVa.x = p1.x - p0.x
        tempVa.y = p1.y - p0.y
        tempVa.z = p1.z - p0.z

        tempVb.x = p2.x - p1.x
        tempVb.y = p2.y - p1.y
        tempVb.z = p2.z - p1.z

        CalculateNormal = CrossProduct(tempVa, tempVb)

    End Function

    ''' <summary>
    ''' Swapping the arguments flips the sign of the result.
    ''' </summary>
    Function CrossProduct(ByVal v As Point3d, ByVal w As Point3d) As Point3d
        'Purpose  : Calculates the cross product of two vectors.
        '           Cross Product = v x w, which is normal to both vectors
        'Accepts  : Two vectors
        'Returns  : cross product of the two vectors
        'See Also : DotProduct()

        CrossProduct.x = v.y * w.z - v.z * w.y
        CrossProduct.y = v.z * w.x - v.x * w.z
        CrossProduct.z = v.x * w.y - v.y * w.x

    End Function


    Sub BruitForceMerge()
    End Sub

End Module
