<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.SuaraBar = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KecP1 = New System.Windows.Forms.ProgressBar()
        Me.KecP2 = New System.Windows.Forms.ProgressBar()
        Me.WPP1 = New System.Windows.Forms.ProgressBar()
        Me.WPP2 = New System.Windows.Forms.ProgressBar()
        Me.TBerjalan = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'PictureBox1: the menu and the one-player view (Viewport3)
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1024, 728)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        '
        'PictureBox2 and PictureBox3: the two halves of the split screen (Viewport1, Viewport2)
        '
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(511, 728)
        Me.PictureBox2.Visible = False
        Me.PictureBox3.Location = New System.Drawing.Point(513, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(511, 728)
        Me.PictureBox3.Visible = False
        '
        'PictureBox4: the menu's volume strip, with SuaraBar and Label2 on it
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(0, 728)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(1024, 40)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(760, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Suara"
        Me.SuaraBar.Location = New System.Drawing.Point(820, 4)
        Me.SuaraBar.Maximum = 100
        Me.SuaraBar.Name = "SuaraBar"
        Me.SuaraBar.Size = New System.Drawing.Size(200, 32)
        Me.SuaraBar.TabStop = False
        Me.SuaraBar.TickFrequency = 10
        Me.SuaraBar.Value = 100
        Me.PictureBox4.Controls.Add(Me.Label2)
        Me.PictureBox4.Controls.Add(Me.SuaraBar)
        '
        'Panel1: the race's bars, speed (KecP1, KecP2) and speed bump or passenger (WPP1, WPP2)
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 738)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 30)
        Me.Panel1.Visible = False
        Me.KecP1.Location = New System.Drawing.Point(772, 5)
        Me.KecP1.Name = "KecP1"
        Me.KecP1.Size = New System.Drawing.Size(120, 20)
        Me.WPP1.Location = New System.Drawing.Point(898, 5)
        Me.WPP1.Name = "WPP1"
        Me.WPP1.Size = New System.Drawing.Size(120, 20)
        Me.KecP2.Location = New System.Drawing.Point(6, 5)
        Me.KecP2.Name = "KecP2"
        Me.KecP2.Size = New System.Drawing.Size(120, 20)
        Me.WPP2.Location = New System.Drawing.Point(132, 5)
        Me.WPP2.Name = "WPP2"
        Me.WPP2.Size = New System.Drawing.Size(120, 20)
        Me.Panel1.Controls.Add(Me.KecP1)
        Me.Panel1.Controls.Add(Me.WPP1)
        Me.Panel1.Controls.Add(Me.KecP2)
        Me.Panel1.Controls.Add(Me.WPP2)
        '
        'TBerjalan: the running text over a race; Label1: shown while a level loads
        '
        Me.TBerjalan.BackColor = System.Drawing.Color.Black
        Me.TBerjalan.ForeColor = System.Drawing.Color.Yellow
        Me.TBerjalan.Location = New System.Drawing.Point(0, 0)
        Me.TBerjalan.Name = "TBerjalan"
        Me.TBerjalan.Size = New System.Drawing.Size(1024, 20)
        Me.TBerjalan.Visible = False
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(412, 360)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 40)
        Me.Label1.Text = "Loading ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'Timer1: scrolls TBerjalan
        '
        Me.Timer1.Interval = 150
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBerjalan)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ObmeBex"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents SuaraBar As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents KecP1 As System.Windows.Forms.ProgressBar
    Friend WithEvents KecP2 As System.Windows.Forms.ProgressBar
    Friend WithEvents WPP1 As System.Windows.Forms.ProgressBar
    Friend WithEvents WPP2 As System.Windows.Forms.ProgressBar
    Friend WithEvents TBerjalan As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
