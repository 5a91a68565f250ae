' One test a job, on a Particles drawn onto two Bitmaps as Main hands it the two picture boxes.
Public Class ParticlesTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test starts with blank
    ''' 304×304 pictures and an empty Particles.
    ''' </summary>
    Private xy As New Bitmap(304, 304)
    Private zy As New Bitmap(304, 304)
    ''' <summary>
    ''' The first Graphics is the XY view, drawn at (x, y), and the second is the ZY view, drawn at
    ''' (z, y).
    ''' </summary>
    Private P As New Particles(Graphics.FromImage(xy), Graphics.FromImage(zy))

    Private Sub Add(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, Optional ByVal size As Integer = 10, Optional ByVal r As Integer = 0, Optional ByVal g As Integer = 255, Optional ByVal b As Integer = 0)
        ' The 1 is the mass and the six trailing zeros are velocity and acceleration, as
        ' EditChangesOnlyTheSelection reads them back; defaults give a green sphere of size 10.
        P.NewPart(x, y, z, size, 1, r, g, b, 0, 0, 0, 0, 0, 0)
    End Sub

    ' The pixel at (x, y) in the XY picture and at (z, y) in the ZY picture.
    Private Sub AssertDrawn(ByVal c As Color, ByVal x As Integer, ByVal y As Integer, ByVal z As Integer)
        Assert.Equal(c.ToArgb(), xy.GetPixel(x, y).ToArgb())
        Assert.Equal(c.ToArgb(), zy.GetPixel(z, y).ToArgb())
    End Sub

    Private Function Selected() As Boolean()
        ' nPart is the last used index, not a count: three spheres give nPart 2 and three entries
        ' here.
        Return Enumerable.Range(0, P.nPart + 1).Select(Function(i) P.hPart(i).selected).ToArray()
    End Function

    <Fact>
    Public Sub InsertDrawsYellowThenOwnColourInBothViews()
        Add(50, 60, 100, r:=255, g:=128)
        Add(200, 150, 250, g:=0, b:=255)
        P.PrintPart()
        AssertDrawn(Color.Yellow, 50, 60, 100)
        AssertDrawn(Color.Yellow, 200, 150, 250)
        P.UnselectAll()
        P.PrintPart()
        AssertDrawn(Color.FromArgb(255, 128, 0), 50, 60, 100)
        AssertDrawn(Color.FromArgb(0, 0, 255), 200, 150, 250)
        ' Nothing is drawn at z in the XY picture, nor at x in the ZY picture.
        AssertDrawn(Color.Black, 100, 60, 50)
        ' The 257th sphere has no slot and is not added.
        For i = 0 To 255
            ' Two spheres plus 256 more fill slots 0 to 255, so nPart stops at 255.
            Add(10, 10, 10)
        Next
        Assert.Equal(255, P.nPart)
    End Sub

    <Fact>
    Public Sub SelectHitsOnlyStrictlyInsideTheDisc()
        Add(50, 50, 50, 20)
        Add(55, 50, 200, 20)
        Add(200, 200, 100, 10)
        P.UnselectAll()
        ' View 0 hit-tests (x, y) against each disc; size is a diameter, so size 20 reaches 10.
        ' Both spheres hit here, and 0 is returned although sphere 1's centre is nearer (2 against
        ' 3).
        Assert.Equal(0, P.GetPart(0, 53, 50))
        ' View 1 tests (z, y): sphere 2 sits at exactly (100, 200).
        Assert.Equal(2, P.GetPart(1, 100, 200))
        Assert.Equal(-1, P.GetPart(0, 120, 120))
        ' Size 10 at offset (3, 4) lies on the rim: no hit.
        Assert.Equal(-1, P.GetPart(0, 203, 204))
        ' Sphere 2 lies at offset (3, 4) from this point in ZY, on the rim, so nothing is
        ' selected.
        P.SelectParts(1, 103, 204)
        Assert.Equal({False, False, False}, Selected())
        ' Unlike GetPart, every disc containing the point is selected, here spheres 0 and 1.
        P.SelectParts(0, 53, 50)
        Assert.Equal({True, True, False}, Selected())
        ' Offset (3, 3) is about 4.24 from the centre, inside radius 5; earlier selections are
        ' kept.
        P.SelectParts(1, 103, 203)
        Assert.Equal({True, True, True}, Selected())
        P.UnselectAll()
        Assert.Equal({False, False, False}, Selected())
    End Sub

    <Fact>
    Public Sub DragMovesOnlyTheSelectionInTheViewsPlaneAndDrawsItOnTop()
        Add(50, 60, 70)
        Add(56, 60, 76)
        Add(150, 110, 200)
        P.UnselectAll()
        P.PrintPart()
        P.SelectPart(1)
        P.SelectPart(2)
        ' In view 0 the move adds to x and y; in view 1 it adds to z and y. Sphere 2 ends at
        ' 150+5, 110+7+4, 200+3.
        P.MovePart(0, 5, 7)
        P.MovePart(1, 3, 4)
        Assert.Equal({50, 60, 70}, P.hPart(0).p)
        Assert.Equal({155, 121, 203}, P.hPart(2).p)
        P.PrintFocus()
        ' Sphere 0 never moved and overlapped sphere 1 at the PrintPart above, with centres about
        ' 8.5 apart, below the 10 their radii sum to.
        AssertDrawn(Color.Red, 46, 60, 66)
        AssertDrawn(Color.Salmon, 61, 71, 79)
        AssertDrawn(Color.Yellow, 155, 121, 203)
    End Sub

    <Fact>
    Public Sub EditChangesOnlyTheSelection()
        Add(50, 50, 50)
        Add(100, 100, 100)
        P.UnselectAll()
        P.SelectPart(0)
        P.ResizePart(20)
        P.ReweightPart(3)
        P.ChangeC(2, 7)
        P.ChangeV(1, 8)
        P.ChangeA(0, 9)
        With P.hPart(0)
            ' Only the selected sphere 0 takes the new size, mass and component values.
            Assert.Equal({20, 3}, {.size, .m})
            Assert.Equal({0, 255, 7}, .c)
            Assert.Equal({0, 8, 0}, .v)
            Assert.Equal({9, 0, 0}, .a)
        End With
        With P.hPart(1)
            Assert.Equal({10, 1}, {.size, .m})
            Assert.Equal({0, 255, 0}, .c)
            Assert.Equal({0, 0, 0}, .v)
            Assert.Equal({0, 0, 0}, .a)
        End With
        ' A component above 255 is kept and drawn as 255.
        P.ChangeC(0, 300)
        P.UnselectAll()
        P.PrintPart()
        Assert.Equal(300, P.hPart(0).c(0))
        ' The red component 300 is drawn as 255.
        AssertDrawn(Color.FromArgb(255, 255, 7), 50, 50, 50)
    End Sub

    <Fact>
    Public Sub OverlappingSpheresAreRedOrSalmonAndNotCountedAsFree()
        Add(50, 50, 50, 20)
        ' Centres are about 16.97 apart, below the 20 the two radii sum to, so these overlap.
        Add(62, 50, 62, 20)
        ' Sizes 10 and 8 with centres exactly 9 apart only touch.
        Add(200, 200, 200, 10)
        Add(209, 200, 200, 8)
        P.UnselectAll()
        P.SelectPart(1)
        P.PrintPart()
        ' 44 is 6 in from the centre on x and z; the unselected overlapping sphere is red and the
        ' selected one is salmon.
        AssertDrawn(Color.Red, 44, 50, 44)
        AssertDrawn(Color.Salmon, 68, 50, 68)
        ' The count of free spheres comes first, then the count of all spheres.
        Assert.StartsWith("2 4 ", P.GetData())
        ' Moving selected sphere 1 by 100 in x ends its overlap, so all four count as free.
        P.MovePart(0, 100, 0)
        P.PrintPart()
        AssertDrawn(Color.FromArgb(0, 255, 0), 44, 50, 44)
        Assert.StartsWith("4 4 ", P.GetData())
    End Sub

    <Fact>
    Public Sub DeleteRemovesEverySelectedSphereAndKeepsTheOrder()
        For i = 0 To 4
            Add(10 + 20 * i, 10, 10)
        Next
        P.UnselectAll()
        P.SelectPart(1)
        P.SelectPart(2)
        P.SelectPart(4)
        P.ClearPart()
        Assert.Equal(1, P.nPart)
        ' Of x = 10, 30, 50, 70 and 90, slots 1, 2 and 4 go and the survivors shift down in order.
        Assert.Equal({10, 70}, {P.hPart(0).x, P.hPart(1).x})
        Assert.DoesNotContain(P.hPart.Take(5), Function(part) part.selected)
    End Sub

    <Fact>
    Public Sub DeleteAllEmptiesTheSceneAndInsertFillsSlotZero()
        Add(50, 50, 50)
        Add(100, 100, 100)
        ' nPart -1 stands for no spheres.
        P.nPart = -1
        P.PrintPart()
        AssertDrawn(Color.Black, 50, 50, 50)
        Add(200, 210, 220)
        Assert.Equal(0, P.nPart)
        Assert.Equal({200, 210, 220}, P.hPart(0).p)
    End Sub

    <Fact>
    Public Sub LoadReadsBackWhatSaveWrote()
        P.NewPart(1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14)
        P.NewPart(101, 102, 103, 4, 105, 106, 107, 108, 109, 110, 111, 112, 113, 114)
        P.PrintPart()
        Dim data As String = P.GetData()
        ' Each sphere writes its 14 values in NewPart's argument order, and every number is
        ' followed by a space.
        Assert.Equal("2 2 1 2 3 4 5 6 7 8 9 10 11 12 13 14 101 102 103 4 105 106 107 108 109 110 111 112 113 114 ", data)
        ' Saving and loading run here without any drawing surfaces.
        Dim loaded As New Particles(Nothing, Nothing)
        loaded.SetData(data)
        Assert.Equal(data, loaded.GetData())
        Dim empty As String = New Particles(Nothing, Nothing).GetData()
        Assert.Equal("0 0 ", empty)
        loaded.SetData(empty)
        Assert.Equal(empty, loaded.GetData())
    End Sub
End Class
