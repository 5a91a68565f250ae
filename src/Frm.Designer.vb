Partial Public Class Frm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PBXY As System.Windows.Forms.PictureBox
    Friend WithEvents PBZY As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TBSize As System.Windows.Forms.TextBox
    Friend WithEvents LBL1 As System.Windows.Forms.Label
    Friend WithEvents BTDelete As System.Windows.Forms.Button
    Friend WithEvents BTSave As System.Windows.Forms.Button
    Friend WithEvents BTLoad As System.Windows.Forms.Button
    Friend WithEvents BTDelAll As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBWeight As System.Windows.Forms.TextBox
    Friend WithEvents c1 As System.Windows.Forms.TextBox
    Friend WithEvents c2 As System.Windows.Forms.TextBox
    Friend WithEvents c3 As System.Windows.Forms.TextBox
    Friend WithEvents v1 As System.Windows.Forms.TextBox
    Friend WithEvents v2 As System.Windows.Forms.TextBox
    Friend WithEvents v3 As System.Windows.Forms.TextBox
    Friend WithEvents a3 As System.Windows.Forms.TextBox
    Friend WithEvents a2 As System.Windows.Forms.TextBox
    Friend WithEvents a1 As System.Windows.Forms.TextBox
    Friend WithEvents s3 As System.Windows.Forms.TextBox
    Friend WithEvents s2 As System.Windows.Forms.TextBox
    Friend WithEvents s1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PBXY = New System.Windows.Forms.PictureBox
        Me.PBZY = New System.Windows.Forms.PictureBox
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog
        Me.TBSize = New System.Windows.Forms.TextBox
        Me.LBL1 = New System.Windows.Forms.Label
        Me.BTDelete = New System.Windows.Forms.Button
        Me.BTSave = New System.Windows.Forms.Button
        Me.BTLoad = New System.Windows.Forms.Button
        Me.BTDelAll = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.c1 = New System.Windows.Forms.TextBox
        Me.c2 = New System.Windows.Forms.TextBox
        Me.c3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.v1 = New System.Windows.Forms.TextBox
        Me.v2 = New System.Windows.Forms.TextBox
        Me.v3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.a3 = New System.Windows.Forms.TextBox
        Me.a2 = New System.Windows.Forms.TextBox
        Me.a1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBWeight = New System.Windows.Forms.TextBox
        Me.s3 = New System.Windows.Forms.TextBox
        Me.s2 = New System.Windows.Forms.TextBox
        Me.s1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PBXY
        '
        Me.PBXY.BackColor = System.Drawing.Color.Black
        Me.PBXY.Location = New System.Drawing.Point(32, 120)
        Me.PBXY.Name = "PBXY"
        Me.PBXY.Size = New System.Drawing.Size(304, 304)
        Me.PBXY.TabIndex = 0
        Me.PBXY.TabStop = False
        '
        'PBZY
        '
        Me.PBZY.BackColor = System.Drawing.Color.Black
        Me.PBZY.Location = New System.Drawing.Point(368, 120)
        Me.PBZY.Name = "PBZY"
        Me.PBZY.Size = New System.Drawing.Size(304, 304)
        Me.PBZY.TabIndex = 1
        Me.PBZY.TabStop = False
        '
        'TBSize
        '
        Me.TBSize.BackColor = System.Drawing.Color.DarkGray
        Me.TBSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBSize.Location = New System.Drawing.Point(776, 120)
        Me.TBSize.Name = "TBSize"
        Me.TBSize.Size = New System.Drawing.Size(56, 13)
        Me.TBSize.TabIndex = 2
        Me.TBSize.Text = "30"
        '
        'LBL1
        '
        Me.LBL1.BackColor = System.Drawing.Color.DarkGray
        Me.LBL1.ForeColor = System.Drawing.Color.Black
        Me.LBL1.Location = New System.Drawing.Point(680, 120)
        Me.LBL1.Name = "LBL1"
        Me.LBL1.Size = New System.Drawing.Size(96, 16)
        Me.LBL1.TabIndex = 3
        Me.LBL1.Text = "Size"
        '
        'BTDelete
        '
        Me.BTDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTDelete.ForeColor = System.Drawing.Color.White
        Me.BTDelete.Location = New System.Drawing.Point(216, 56)
        Me.BTDelete.Name = "BTDelete"
        Me.BTDelete.Size = New System.Drawing.Size(120, 24)
        Me.BTDelete.TabIndex = 4
        Me.BTDelete.Text = "Delete"
        '
        'BTSave
        '
        Me.BTSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTSave.ForeColor = System.Drawing.Color.White
        Me.BTSave.Location = New System.Drawing.Point(64, 24)
        Me.BTSave.Name = "BTSave"
        Me.BTSave.Size = New System.Drawing.Size(120, 24)
        Me.BTSave.TabIndex = 5
        Me.BTSave.Text = "Save"
        '
        'BTLoad
        '
        Me.BTLoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTLoad.ForeColor = System.Drawing.Color.White
        Me.BTLoad.Location = New System.Drawing.Point(64, 56)
        Me.BTLoad.Name = "BTLoad"
        Me.BTLoad.Size = New System.Drawing.Size(120, 24)
        Me.BTLoad.TabIndex = 6
        Me.BTLoad.Text = "Load"
        '
        'BTDelAll
        '
        Me.BTDelAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTDelAll.ForeColor = System.Drawing.Color.White
        Me.BTDelAll.Location = New System.Drawing.Point(216, 24)
        Me.BTDelAll.Name = "BTDelAll"
        Me.BTDelAll.Size = New System.Drawing.Size(120, 24)
        Me.BTDelAll.TabIndex = 7
        Me.BTDelAll.Text = "Delete All"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkGray
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(368, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 32)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Right click -> Insert new group of particles of size xyz"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DarkGray
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(680, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Color RGB"
        '
        'c1
        '
        Me.c1.BackColor = System.Drawing.Color.DarkGray
        Me.c1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.c1.Location = New System.Drawing.Point(776, 168)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(56, 13)
        Me.c1.TabIndex = 10
        Me.c1.Text = "0"
        '
        'c2
        '
        Me.c2.BackColor = System.Drawing.Color.DarkGray
        Me.c2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.c2.Location = New System.Drawing.Point(776, 184)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(56, 13)
        Me.c2.TabIndex = 11
        Me.c2.Text = "255"
        '
        'c3
        '
        Me.c3.BackColor = System.Drawing.Color.DarkGray
        Me.c3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.c3.Location = New System.Drawing.Point(776, 200)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(56, 13)
        Me.c3.TabIndex = 12
        Me.c3.Text = "0"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DarkGray
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(680, 224)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Velocity XYZ"
        '
        'v1
        '
        Me.v1.BackColor = System.Drawing.Color.DarkGray
        Me.v1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.v1.Location = New System.Drawing.Point(776, 224)
        Me.v1.Name = "v1"
        Me.v1.Size = New System.Drawing.Size(56, 13)
        Me.v1.TabIndex = 14
        Me.v1.Text = "0"
        '
        'v2
        '
        Me.v2.BackColor = System.Drawing.Color.DarkGray
        Me.v2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.v2.Location = New System.Drawing.Point(776, 240)
        Me.v2.Name = "v2"
        Me.v2.Size = New System.Drawing.Size(56, 13)
        Me.v2.TabIndex = 15
        Me.v2.Text = "0"
        '
        'v3
        '
        Me.v3.BackColor = System.Drawing.Color.DarkGray
        Me.v3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.v3.Location = New System.Drawing.Point(776, 256)
        Me.v3.Name = "v3"
        Me.v3.Size = New System.Drawing.Size(56, 13)
        Me.v3.TabIndex = 16
        Me.v3.Text = "0"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DarkGray
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(680, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Acceleration XYZ"
        '
        'a3
        '
        Me.a3.BackColor = System.Drawing.Color.DarkGray
        Me.a3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.a3.Location = New System.Drawing.Point(776, 312)
        Me.a3.Name = "a3"
        Me.a3.Size = New System.Drawing.Size(56, 13)
        Me.a3.TabIndex = 20
        Me.a3.Text = "0"
        '
        'a2
        '
        Me.a2.BackColor = System.Drawing.Color.DarkGray
        Me.a2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.a2.Location = New System.Drawing.Point(776, 296)
        Me.a2.Name = "a2"
        Me.a2.Size = New System.Drawing.Size(56, 13)
        Me.a2.TabIndex = 19
        Me.a2.Text = "0"
        '
        'a1
        '
        Me.a1.BackColor = System.Drawing.Color.DarkGray
        Me.a1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.a1.Location = New System.Drawing.Point(776, 280)
        Me.a1.Name = "a1"
        Me.a1.Size = New System.Drawing.Size(56, 13)
        Me.a1.TabIndex = 18
        Me.a1.Text = "0"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DarkGray
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(680, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Weight"
        '
        'TBWeight
        '
        Me.TBWeight.BackColor = System.Drawing.Color.DarkGray
        Me.TBWeight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBWeight.Location = New System.Drawing.Point(776, 144)
        Me.TBWeight.Name = "TBWeight"
        Me.TBWeight.Size = New System.Drawing.Size(56, 13)
        Me.TBWeight.TabIndex = 21
        Me.TBWeight.Text = "1"
        '
        's3
        '
        Me.s3.BackColor = System.Drawing.Color.DarkGray
        Me.s3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.s3.Location = New System.Drawing.Point(528, 56)
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(56, 13)
        Me.s3.TabIndex = 25
        Me.s3.Text = "1"
        '
        's2
        '
        Me.s2.BackColor = System.Drawing.Color.DarkGray
        Me.s2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.s2.Location = New System.Drawing.Point(528, 40)
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(56, 13)
        Me.s2.TabIndex = 24
        Me.s2.Text = "1"
        '
        's1
        '
        Me.s1.BackColor = System.Drawing.Color.DarkGray
        Me.s1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.s1.Location = New System.Drawing.Point(528, 24)
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(56, 13)
        Me.s1.TabIndex = 23
        Me.s1.Text = "1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DarkGray
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(152, 432)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "X"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DarkGray
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(344, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Y"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DarkGray
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(504, 432)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Z"
        '
        'Frm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(848, 461)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.s3)
        Me.Controls.Add(Me.s2)
        Me.Controls.Add(Me.s1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TBWeight)
        Me.Controls.Add(Me.a3)
        Me.Controls.Add(Me.a2)
        Me.Controls.Add(Me.a1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.v3)
        Me.Controls.Add(Me.v2)
        Me.Controls.Add(Me.v1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.c2)
        Me.Controls.Add(Me.c1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTDelAll)
        Me.Controls.Add(Me.BTLoad)
        Me.Controls.Add(Me.BTSave)
        Me.Controls.Add(Me.BTDelete)
        Me.Controls.Add(Me.LBL1)
        Me.Controls.Add(Me.TBSize)
        Me.Controls.Add(Me.PBZY)
        Me.Controls.Add(Me.PBXY)
        Me.Name = "Frm"
        Me.Text = "Frm"
        Me.ResumeLayout(False)

    End Sub

End Class
