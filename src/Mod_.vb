Public Class Particles
    ''' <summary>
    ''' Index of the last active slot in hPart, so the active particles are hPart(0) to hPart(nPart)
    ''' and -1 means there are none.
    ''' </summary>
    Public nPart As Integer = -1
    ''' <summary>
    ''' All 256 Particle objects are created once in the constructor and reused. Removal and loading
    ''' only reorder them or overwrite their fields.
    ''' </summary>
    Public hPart(255) As Particle
    ''' <summary>
    ''' Index 0 draws the XY view (x across, y down) and index 1 draws the ZY view (z across, y
    ''' down). The pb argument of the hit and move methods uses the same numbering.
    ''' </summary>
    Private graph(1) As Graphics
    Private state(1) As System.Drawing.Drawing2D.GraphicsState

    Sub New(ByVal grXY As Graphics, ByVal grZY As Graphics)
        graph(0) = grXY
        graph(1) = grZY
        For i = 0 To 255
            hPart(i) = New Particle
        Next
    End Sub
    Public Function GetParticle(ByVal index As Integer) As Particle
        ' Particle is a class, so this returns the stored object itself, and changes made through
        ' it reach hPart.
        Return CopyPart(hPart(index))
    End Function
    ''' <summary>
    ''' Returns the index of the first active particle whose circle in the chosen view contains the
    ''' point, or -1. The point must be strictly closer to the centre than size/2. For size 10, an
    ''' offset of (3,3) gives 18 &lt; 25 and hits, while an offset of (4,3) gives 25, which is not
    ''' less than 25, and misses.
    ''' </summary>
    Public Function GetPart(ByVal pb As Integer, ByVal xorz As Integer, ByVal y As Integer) As Integer
        Dim i As Integer = -1
        Dim n As Integer
        If pb = 0 Then
            Dim x As Integer
            x = xorz
            For n = 0 To nPart
                If (hPart(n).x - x) ^ 2 + (hPart(n).y - y) ^ 2 < hPart(n).size ^ 2 / 4 Then
                    i = n
                    Exit For
                End If
            Next
        Else
            Dim z As Integer
            z = xorz
            For n = 0 To nPart
                If (hPart(n).z - z) ^ 2 + (hPart(n).y - y) ^ 2 < hPart(n).size ^ 2 / 4 Then
                    i = n
                    Exit For
                End If
            Next
        End If
        Return i
    End Function
    ''' <summary>
    ''' Uses the same circle test as GetPart but marks every particle under the point instead of
    ''' stopping at the first one. It only adds to the selection and never clears existing marks.
    ''' </summary>
    Public Sub SelectParts(ByVal pb As Integer, ByVal xorz As Integer, ByVal y As Integer)
        Dim n As Integer
        If pb = 0 Then
            Dim x As Integer
            x = xorz
            For n = 0 To nPart
                If (hPart(n).x - x) ^ 2 + (hPart(n).y - y) ^ 2 < hPart(n).size ^ 2 / 4 Then
                    hPart(n).selected = True
                End If
            Next
        Else
            Dim z As Integer
            z = xorz
            For n = 0 To nPart
                If (hPart(n).z - z) ^ 2 + (hPart(n).y - y) ^ 2 < hPart(n).size ^ 2 / 4 Then
                    hPart(n).selected = True
                End If
            Next
        End If
    End Sub

    Public Sub NewPart(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, ByVal size As Integer, ByVal weight As Integer, ByVal c1 As Integer, ByVal c2 As Integer, ByVal c3 As Integer, ByVal v1 As Integer, ByVal v2 As Integer, ByVal v3 As Integer, ByVal a1 As Integer, ByVal a2 As Integer, ByVal a3 As Integer)
        ' hPart holds 256 slots, so nPart can reach 255 at most and further particles are not added.
        If nPart = 255 Then Exit Sub
        nPart += 1
        With hPart(nPart)
            ' A new particle starts selected, so a size, weight or component change made straight
            ' after creation applies to it too.
            .selected = True
            .x = x
            .y = y
            .z = z
            .size = size
            .m = weight
            .c(0) = c1
            .c(1) = c2
            .c(2) = c3
            .v(0) = v1
            .v(1) = v2
            .v(2) = v3
            .a(0) = a1
            .a(1) = a2
            .a(2) = a3
        End With
    End Sub
    ''' <summary>
    ''' Shifts every selected particle by a delta in the two axes of the chosen view. The coordinate
    ''' that the view does not show is left unchanged.
    ''' </summary>
    Public Sub MovePart(ByVal pb As Integer, ByVal xorz As Integer, ByVal y As Integer)
        Dim n As Integer
        For n = 0 To nPart
            If hPart(n).selected Then
                If pb = 0 Then
                    hPart(n).x += xorz
                    hPart(n).y += y
                Else
                    hPart(n).z += xorz
                    hPart(n).y += y
                End If
            End If
        Next
    End Sub
    Public Sub ResizePart(ByVal size As Integer)
        Dim i As Integer
        For i = 0 To nPart
            If hPart(i).selected Then
                hPart(i).size = size
            End If
        Next
    End Sub
    Public Sub ReweightPart(ByVal weight As Integer)
        Dim i As Integer
        For i = 0 To nPart
            If hPart(i).selected Then
                hPart(i).m = weight
            End If
        Next
    End Sub
    ''' <summary>
    ''' Index picks component 0 to 2 of the selected particles' c array. The same rule holds for
    ''' ChangeV and ChangeA.
    ''' </summary>
    Public Sub ChangeC(ByVal Index As Integer, ByVal Value As Integer)
        Dim i As Integer
        For i = 0 To nPart
            If hPart(i).selected Then
                hPart(i).c(Index) = Value
            End If
        Next
    End Sub
    Public Sub ChangeV(ByVal Index As Integer, ByVal Value As Integer)
        Dim i As Integer
        For i = 0 To nPart
            If hPart(i).selected Then
                hPart(i).v(Index) = Value
            End If
        Next
    End Sub
    Public Sub ChangeA(ByVal Index As Integer, ByVal Value As Integer)
        Dim i As Integer
        For i = 0 To nPart
            If hPart(i).selected Then
                hPart(i).a(Index) = Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes each selected particle by moving the later slots down one place. The removed object
    ''' is then parked just past the new end and unselected. Without that step, slot nPart+1 would
    ''' still point at the same object as slot nPart after the shift, so a later NewPart would
    ''' overwrite a live particle. Decrementing i re-tests the slot that has just received the next
    ''' particle.
    ''' </summary>
    Public Sub ClearPart()
        Dim i, ii As Integer
        Dim removed As Particle
        For i = 0 To nPart
            If hPart(i).selected Then
                removed = hPart(i)
                nPart -= 1
                For ii = i To nPart
                    hPart(ii) = CopyPart(hPart(ii + 1))
                Next
                removed.selected = False
                hPart(nPart + 1) = removed
                i -= 1
            End If
        Next
    End Sub

    Private Function CopyPart(ByVal part As Particle) As Particle
        Return part
    End Function

    Public Sub PrintPart()
        Dim i, ii As Integer
        Dim part As Particle
        Dim brush As New SolidBrush(Color.GreenYellow)
        Dim d As Single
        ' Clears the collide flags first, because the pair loop below can only set them.
        For i = 0 To nPart
            hPart(i).collide = 0
        Next
        graph(0).Clear(Color.Black)
        graph(1).Clear(Color.Black)
        For i = 0 To nPart
            ' part refers to the same object as hPart(i), so setting part.collide also marks
            ' hPart(i).
            part = hPart(i)
            For ii = i + 1 To nPart
                ' Two spheres collide when the distance between their centres is less than the sum
                ' of their radii, tested in squared form. For sizes 10 and 20 with centres 14
                ' apart, 196 < 900/4 = 225, so both are flagged.
                If (part.x - hPart(ii).x) ^ 2 + (part.y - hPart(ii).y) ^ 2 + (part.z - hPart(ii).z) ^ 2 < (part.size + hPart(ii).size) ^ 2 / 4 Then
                    part.collide = 1
                    hPart(ii).collide = 1
                End If
            Next
            ' Selected particles are drawn yellow, or salmon when colliding. Unselected ones are
            ' drawn red when colliding, or otherwise in their own c colour.
            If hPart(i).selected Then
                If part.collide = 1 Then
                    brush.Color = Color.Salmon
                Else
                    brush.Color = Color.Yellow
                End If
            Else
                If part.collide = 1 Then
                    brush.Color = Color.Red
                Else
                    ' Color.FromArgb throws above 255, so larger components are drawn as 255.
                    brush.Color = Color.FromArgb(Math.Min(part.c(0), 255), Math.Min(part.c(1), 255), Math.Min(part.c(2), 255))
                End If
            End If
            d = part.size / 2
            graph(0).FillEllipse(brush, part.x - d, part.y - d, part.size, part.size)
            ' Mono's GDI+ keeps a brush's colour per Graphics once used, so graph(1) gets a new brush
            ' of the current colour.
            Using zyBrush As New SolidBrush(brush.Color)
                graph(1).FillEllipse(zyBrush, part.z - d, part.y - d, part.size, part.size)
            End Using
            ' Clears only the local reference. The particle in hPart is unaffected.
            part = Nothing
        Next
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Redraws only the selected particles, using the collide flags from the last PrintPart. It
    ''' draws over the current image without clearing it. The full redraw happens through PrintPart.
    ''' </summary>
    Public Sub PrintFocus()
        Dim i As Integer
        Dim part As Particle
        Dim brush As New SolidBrush(Color.Yellow)
        Dim d As Single
        For i = 0 To nPart
            part = hPart(i)
            If hPart(i).selected Then
                If part.collide = 1 Then
                    brush.Color = Color.Salmon
                Else
                    brush.Color = Color.Yellow
                End If
                d = part.size / 2
                graph(0).FillEllipse(brush, part.x - d, part.y - d, part.size, part.size)
                ' As in PrintPart: Mono needs a brush of the current colour for graph(1).
                Using zyBrush As New SolidBrush(brush.Color)
                    graph(1).FillEllipse(zyBrush, part.z - d, part.y - d, part.size, part.size)
                End Using
            End If
            part = Nothing
        Next
        brush.Dispose()
    End Sub
    Public Sub SelectPart(ByVal index As Integer)
        hPart(index).selected = True
    End Sub
    Public Sub UnselectAll()
        Dim i As Integer
        For i = 0 To nPart
            hPart(i).selected = False
        Next
    End Sub
    ''' <summary>
    ''' Output is the count of non-colliding particles, then the particle count, then 14 values per
    ''' particle: x y z size m c0 c1 c2 v0 v1 v2 a0 a1 a2. Every value is followed by one space. The
    ''' collision count comes from the flags set by the last PrintPart.
    ''' </summary>
    Public Function GetData() As String
        Dim i As Integer
        Dim str As String
        Dim b As Integer = 0
        Dim hP As Particle

        str = CStr(nPart + 1) & " "
        For i = 0 To nPart
            hP = hPart(i)
            str = str & CStr(hP.x) & " " & CStr(hP.y) & " " & CStr(hP.z) & " " & CStr(hP.size) & " " & CStr(hP.m) & " "
            str = str & CStr(hP.c(0)) & " " & CStr(hP.c(1)) & " " & CStr(hP.c(2)) & " " & CStr(hP.v(0)) & " " & CStr(hP.v(1)) & " " & CStr(hP.v(2)) & " "
            str = str & CStr(hP.a(0)) & " " & CStr(hP.a(1)) & " " & CStr(hP.a(2)) & " "
            b += (1 - hP.collide)
            hP = Nothing
        Next
        Return CStr(b) & " " & str
    End Function
    Public Sub SetData(ByVal str As String)
        Dim i As Integer
        ' The first read takes the leading collision count, which is then overwritten by the
        ' particle count from the second read. The count is reduced by one to give the last index.
        GetL(str, nPart)
        GetL(str, nPart)
        nPart -= 1
        Dim hP As Particle
        For i = 0 To nPart
            ' Writes into the existing slot objects. Loaded particles start unselected, and their
            ' collide flags stay unchanged until the next PrintPart.
            hP = hPart(i)
            hP.selected = False
            GetL(str, hP.x)
            GetL(str, hP.y)
            GetL(str, hP.z)
            GetL(str, hP.size)
            GetL(str, hP.m)
            GetL(str, hP.c(0))
            GetL(str, hP.c(1))
            GetL(str, hP.c(2))
            GetL(str, hP.v(0))
            GetL(str, hP.v(1))
            GetL(str, hP.v(2))
            GetL(str, hP.a(0))
            GetL(str, hP.a(1))
            GetL(str, hP.a(2))
            hP = Nothing
        Next
    End Sub
    ''' <summary>
    ''' Takes the text before the first space, converts it with Val, and removes that text and the
    ''' space from str. It relies on every value ending in a space, as GetData writes them.
    ''' </summary>
    Private Sub GetL(ByRef str As String, ByRef v As Integer)
        Dim sp As Integer
        sp = InStr(str, " ")
        v = Val(Left(str, sp - 1))
        str = Mid(str, sp + 1)
    End Sub
End Class

''' <summary>
''' Holds one sphere: its position p is reached through x, y and z, with velocity v, acceleration a,
''' colour components c, diameter size and weight m. collide is 0 or 1 and is set only by drawing.
''' </summary>
Public Class Particle
    'a particle
    'dimension 3
    Public selected As Boolean
    Public collide As Long
    Public p(2) As Integer
    Public v(2) As Integer
    Public a(2) As Integer
    Public size As Integer
    Public m As Integer
    Public c(2) As Integer

    Public Property x() As Integer
        Get
            Return p(0)
        End Get
        Set(ByVal Value As Integer)
            p(0) = Value
        End Set
    End Property
    Public Property y() As Integer
        Get
            Return p(1)
        End Get
        Set(ByVal Value As Integer)
            p(1) = Value
        End Set
    End Property
    Public Property z() As Integer
        Get
            Return p(2)
        End Get
        Set(ByVal Value As Integer)
            p(2) = Value
        End Set
    End Property
End Class

Module Mod_
    ''' <summary>
    ''' Last mouse position in the view that reported a move, used by MovePB to turn absolute
    ''' positions into deltas.
    ''' </summary>
    Private mouseX, mouseY As Integer
    Private mainForm As Frm
    Private Parts As Particles
    ''' <summary>
    ''' Index of the particle grabbed by the last left click, or -1 when nothing is being dragged.
    ''' </summary>
    Private Drag As Integer
    Private graph(1) As Graphics

    <STAThread()>
    Public Sub Main()
        Drag = -1
        'obtain a graphics object associated with the picture box
        mainForm = New Frm
        ' Both Graphics objects are shared with Particles, which draws on them directly.
        graph(0) = mainForm.PBXY.CreateGraphics
        graph(1) = mainForm.PBZY.CreateGraphics
        Parts = New Particles(graph(0), graph(1))
        mainForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Button 1 either grabs and selects the particles under the point or clears the selection. Any
    ''' other button creates an s1 by s2 by s3 block of particles. The block starts at the clicked
    ''' point, with the unseen coordinate set to 150, and particles are spaced TBSize apart with
    ''' diameter TBSize-2. For example, with size 10 and s1 = 2, a click at (40,60) in XY gives
    ''' particles at x 40 and 50 with size 8.
    ''' </summary>
    Public Sub ClickPB(ByVal pb As Integer, ByVal xorz As Integer, ByVal y As Integer, ByVal button As Integer)
        Dim x, z, sz, i, ii, iii As Integer
        If button = 1 Then
            Drag = Parts.GetPart(pb, xorz, y)
            If Drag > -1 Then
                Parts.SelectParts(pb, xorz, y)
            Else
                Parts.UnselectAll()
            End If
        Else
            If pb = 0 Then
                x = xorz
                z = 150
            Else
                x = 150
                z = xorz
            End If
            For i = 0 To Val(mainForm.s1.Text) - 1
                For ii = 0 To Val(mainForm.s2.Text) - 1
                    For iii = 0 To Val(mainForm.s3.Text) - 1
                        sz = Val(mainForm.TBSize.Text)
                        ' NewPart ignores calls once 256 particles exist, so large blocks are cut
                        ' short.
                        Parts.NewPart(x + i * sz, y + ii * sz, z + iii * sz, sz - 2, Val(mainForm.TBWeight.Text), Val(mainForm.c1.Text), Val(mainForm.c2.Text), Val(mainForm.c3.Text), Val(mainForm.v1.Text), Val(mainForm.v2.Text), Val(mainForm.v3.Text), Val(mainForm.a1.Text), Val(mainForm.a2.Text), Val(mainForm.a3.Text))
                    Next
                Next
            Next
        End If
        Print()
    End Sub
    Public Sub MovePB(ByVal pb As Integer, ByVal xorz As Integer, ByVal y As Integer)
        ' The move is measured from the previous reported position, which is updated on every move
        ' even when nothing is being dragged.
        If Drag > -1 Then
            Parts.MovePart(pb, xorz - mouseX, y - mouseY)
            Parts.PrintFocus()
        End If
        mouseX = xorz
        mouseY = y
    End Sub
    Public Sub UnClickPB()
        Drag = -1
        Print()
    End Sub
    Public Sub Delete()
        Parts.ClearPart()
        Print()
    End Sub
    Public Sub DeleteAll()
        ' Marks all slots inactive. The objects stay in place and are overwritten by later NewPart
        ' calls.
        Parts.nPart = -1
        Print()
    End Sub
    Private Sub Print()
        Parts.PrintPart()
    End Sub
    Public Sub ChangeSize(ByVal text As String)
        Dim i As Integer = Val(text)
        ' Text that Val reads as zero or less is ignored, as in the handlers below.
        If i > 0 And Not (Parts Is Nothing) Then
            Parts.ResizePart(i)
            Print()
        End If
    End Sub
    Public Sub ChangeWeight(ByVal text As String)
        Dim i As Integer = Val(text)
        If i > 0 And Not (Parts Is Nothing) Then
            Parts.ReweightPart(i)
            Print()
        End If
    End Sub
    Public Sub ChangeC(ByVal index As Integer, ByVal text As String)
        Dim i As Integer = Val(text)
        If i > 0 And Not (Parts Is Nothing) Then
            Parts.ChangeC(index, i)
            Print()
        End If
    End Sub
    Public Sub ChangeV(ByVal index As Integer, ByVal text As String)
        Dim i As Integer = Val(text)
        If i > 0 And Not (Parts Is Nothing) Then
            ' Velocity and acceleration do not affect drawing, so no redraw follows here or in
            ' ChangeA.
            Parts.ChangeV(index, i)
        End If
    End Sub
    Public Sub ChangeA(ByVal index As Integer, ByVal text As String)
        Dim i As Integer = Val(text)
        If i > 0 And Not (Parts Is Nothing) Then
            Parts.ChangeA(index, i)
        End If
    End Sub
    Public Sub LoadData(ByVal str As String)
        ' The string must be in the format produced by SaveData.
        Parts.SetData(str)
        Print()
    End Sub
    Public Function SaveData() As String
        Return Parts.GetData()
    End Function
End Module
