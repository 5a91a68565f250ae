Partial Public Class Frm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        AddHandler PBXY.MouseDown, AddressOf PBXY_MouseDown
        AddHandler PBZY.MouseDown, AddressOf PBZY_MouseDown
    End Sub

    ' MouseButtons.Left, Right and Middle divided by Left give the button numbers 1, 2 and 4.
    Private Sub PBXY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ClickPB(0, e.X, e.Y, e.Button \ MouseButtons.Left)
    End Sub
    Private Sub PBZY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ClickPB(1, e.X, e.Y, e.Button \ MouseButtons.Left)
    End Sub

#Region " EVENTS- DO NOT EDIT "
    Private Sub PBXY_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBXY.MouseMove
        MovePB(0, e.X, e.Y)
    End Sub
    Private Sub PBXY_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBXY.MouseUp
        UnClickPB()
    End Sub
    Private Sub PBXY_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBXY.MouseLeave
        UnClickPB()
    End Sub

    Private Sub PBZY_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBZY.MouseMove
        MovePB(1, e.X, e.Y)
    End Sub
    Private Sub PBZY_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBZY.MouseUp
        UnClickPB()
    End Sub
    Private Sub PBZY_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBZY.MouseLeave
        UnClickPB()
    End Sub

    Private Sub BTDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTDelete.Click
        Delete()
    End Sub

    Private Sub BTSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTSave.Click
        Dim filestream As System.IO.Stream
        If (SaveFD.ShowDialog() = DialogResult.OK And SaveFD.FileName <> "") Then
            filestream = SaveFD.OpenFile()
            Dim strm As New System.IO.StreamWriter(filestream)
            strm.WriteLine(SaveData)
            strm.Close()
        End If
    End Sub

    Private Sub BTLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTLoad.Click
        Dim filestream As System.IO.Stream
        If (OpenFD.ShowDialog() = DialogResult.OK And OpenFD.FileName <> "") Then
            filestream = OpenFD.OpenFile()
            Dim strm As New System.IO.StreamReader(filestream)
            LoadData(strm.ReadLine)
            strm.Close()
        End If
    End Sub

    Private Sub BTDelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTDelAll.Click
        DeleteAll()
    End Sub

    Private Sub TBSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBSize.TextChanged
        ChangeSize(TBSize.Text)
    End Sub
    Private Sub TBWeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBWeight.TextChanged
        ChangeWeight(TBWeight.Text)
    End Sub

    Private Sub c1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1.TextChanged
        ChangeC(0, c1.Text)
    End Sub
    Private Sub c2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c2.TextChanged
        ChangeC(1, c2.Text)
    End Sub
    Private Sub c3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c3.TextChanged
        ChangeC(2, c3.Text)
    End Sub

    Private Sub v1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles v1.TextChanged
        ChangeV(0, v1.Text)
    End Sub
    Private Sub v2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles v2.TextChanged
        ChangeV(1, v2.Text)
    End Sub
    Private Sub v3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles v3.TextChanged
        ChangeV(2, v3.Text)
    End Sub

    Private Sub a1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a1.TextChanged
        ChangeA(0, a1.Text)
    End Sub
    Private Sub a2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a2.TextChanged
        ChangeA(1, a2.Text)
    End Sub
    Private Sub a3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles a3.TextChanged
        ChangeA(2, a3.Text)
    End Sub

#End Region

End Class
