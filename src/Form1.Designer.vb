<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Base = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Disk7 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk6 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk5 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk3 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk4 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk2 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Disk8 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Tower2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Tower0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Tower1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.NumberOfDisks = New System.Windows.Forms.NumericUpDown()
        Me.Start = New System.Windows.Forms.Button()
        Me.t2Una = New System.Windows.Forms.Label()
        Me.t0Una = New System.Windows.Forms.Label()
        Me.t1Una = New System.Windows.Forms.Label()
        Me.numberOfMoves = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Undo = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.NumberOfDisks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(78, 262)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tower 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(283, 262)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tower 2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Enabled = False
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(491, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 88)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tower 3 (stack all disks here)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(15, 295)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Number Of Disks"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Base, Me.Disk7, Me.Disk6, Me.Disk5, Me.Disk3, Me.Disk4, Me.Disk2, Me.Disk1, Me.Disk8, Me.Tower2, Me.Tower0, Me.Tower1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(626, 395)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Base
        '
        Me.Base.BorderColor = System.Drawing.SystemColors.Control
        Me.Base.Enabled = False
        Me.Base.FillColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Base.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Base.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Base.Location = New System.Drawing.Point(12, 238)
        Me.Base.Name = "Base"
        Me.Base.Size = New System.Drawing.Size(590, 12)
        '
        'Disk7
        '
        Me.Disk7.Enabled = False
        Me.Disk7.FillColor = System.Drawing.Color.Red
        Me.Disk7.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk7.Location = New System.Drawing.Point(446, 197)
        Me.Disk7.Name = "Disk7"
        Me.Disk7.Size = New System.Drawing.Size(145, 20)
        '
        'Disk6
        '
        Me.Disk6.Enabled = False
        Me.Disk6.FillColor = System.Drawing.Color.Coral
        Me.Disk6.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk6.Location = New System.Drawing.Point(454, 177)
        Me.Disk6.Name = "Disk6"
        Me.Disk6.Size = New System.Drawing.Size(129, 20)
        '
        'Disk5
        '
        Me.Disk5.Enabled = False
        Me.Disk5.FillColor = System.Drawing.Color.Yellow
        Me.Disk5.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk5.Location = New System.Drawing.Point(462, 157)
        Me.Disk5.Name = "Disk5"
        Me.Disk5.Size = New System.Drawing.Size(113, 20)
        '
        'Disk3
        '
        Me.Disk3.Enabled = False
        Me.Disk3.FillColor = System.Drawing.Color.SteelBlue
        Me.Disk3.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk3.Location = New System.Drawing.Point(478, 117)
        Me.Disk3.Name = "Disk3"
        Me.Disk3.Size = New System.Drawing.Size(81, 20)
        '
        'Disk4
        '
        Me.Disk4.Enabled = False
        Me.Disk4.FillColor = System.Drawing.Color.Chartreuse
        Me.Disk4.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk4.Location = New System.Drawing.Point(470, 137)
        Me.Disk4.Name = "Disk4"
        Me.Disk4.Size = New System.Drawing.Size(97, 20)
        '
        'Disk2
        '
        Me.Disk2.Enabled = False
        Me.Disk2.FillColor = System.Drawing.Color.Indigo
        Me.Disk2.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk2.Location = New System.Drawing.Point(486, 97)
        Me.Disk2.Name = "Disk2"
        Me.Disk2.Size = New System.Drawing.Size(65, 20)
        '
        'Disk1
        '
        Me.Disk1.Enabled = False
        Me.Disk1.FillColor = System.Drawing.Color.Violet
        Me.Disk1.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk1.Location = New System.Drawing.Point(494, 77)
        Me.Disk1.Name = "Disk1"
        Me.Disk1.Size = New System.Drawing.Size(49, 20)
        '
        'Disk8
        '
        Me.Disk8.Enabled = False
        Me.Disk8.FillColor = System.Drawing.Color.Firebrick
        Me.Disk8.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.Disk8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Disk8.Location = New System.Drawing.Point(438, 217)
        Me.Disk8.Name = "Disk8"
        Me.Disk8.Size = New System.Drawing.Size(161, 20)
        '
        'Tower2
        '
        Me.Tower2.Enabled = False
        Me.Tower2.Name = "Tower2"
        Me.Tower2.X1 = 518
        Me.Tower2.X2 = 518
        Me.Tower2.Y1 = 66
        Me.Tower2.Y2 = 238
        '
        'Tower0
        '
        Me.Tower0.Enabled = False
        Me.Tower0.Name = "Tower0"
        Me.Tower0.X1 = 98
        Me.Tower0.X2 = 98
        Me.Tower0.Y1 = 66
        Me.Tower0.Y2 = 238
        '
        'Tower1
        '
        Me.Tower1.Enabled = False
        Me.Tower1.Name = "Tower1"
        Me.Tower1.X1 = 308
        Me.Tower1.X2 = 308
        Me.Tower1.Y1 = 66
        Me.Tower1.Y2 = 238
        '
        'NumberOfDisks
        '
        Me.NumberOfDisks.BackColor = System.Drawing.SystemColors.Control
        Me.NumberOfDisks.Location = New System.Drawing.Point(125, 288)
        Me.NumberOfDisks.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumberOfDisks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumberOfDisks.Name = "NumberOfDisks"
        Me.NumberOfDisks.Size = New System.Drawing.Size(30, 20)
        Me.NumberOfDisks.TabIndex = 4
        Me.NumberOfDisks.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Start
        '
        Me.Start.Location = New System.Drawing.Point(17, 349)
        Me.Start.Name = "Start"
        Me.Start.Size = New System.Drawing.Size(143, 29)
        Me.Start.TabIndex = 6
        Me.Start.Text = "Start"
        Me.Start.UseVisualStyleBackColor = True
        '
        't2Una
        '
        Me.t2Una.AutoSize = True
        Me.t2Una.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.t2Una.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Strikeout), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t2Una.ForeColor = System.Drawing.Color.Red
        Me.t2Una.Location = New System.Drawing.Point(502, 43)
        Me.t2Una.Margin = New System.Windows.Forms.Padding(0)
        Me.t2Una.Name = "t2Una"
        Me.t2Una.Size = New System.Drawing.Size(33, 31)
        Me.t2Una.TabIndex = 7
        Me.t2Una.Text = "X"
        Me.t2Una.Visible = False
        '
        't0Una
        '
        Me.t0Una.AutoSize = True
        Me.t0Una.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.t0Una.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Strikeout), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t0Una.ForeColor = System.Drawing.Color.Red
        Me.t0Una.Location = New System.Drawing.Point(83, 43)
        Me.t0Una.Margin = New System.Windows.Forms.Padding(0)
        Me.t0Una.Name = "t0Una"
        Me.t0Una.Size = New System.Drawing.Size(33, 31)
        Me.t0Una.TabIndex = 8
        Me.t0Una.Text = "X"
        Me.t0Una.Visible = False
        '
        't1Una
        '
        Me.t1Una.AutoSize = True
        Me.t1Una.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.t1Una.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Strikeout), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t1Una.ForeColor = System.Drawing.Color.Red
        Me.t1Una.Location = New System.Drawing.Point(294, 43)
        Me.t1Una.Margin = New System.Windows.Forms.Padding(0)
        Me.t1Una.Name = "t1Una"
        Me.t1Una.Size = New System.Drawing.Size(33, 31)
        Me.t1Una.TabIndex = 9
        Me.t1Una.Text = "X"
        Me.t1Una.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.t1Una.Visible = False
        '
        'numberOfMoves
        '
        Me.numberOfMoves.AutoSize = True
        Me.numberOfMoves.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.numberOfMoves.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numberOfMoves.Location = New System.Drawing.Point(124, 321)
        Me.numberOfMoves.Name = "numberOfMoves"
        Me.numberOfMoves.Size = New System.Drawing.Size(14, 13)
        Me.numberOfMoves.TabIndex = 11
        Me.numberOfMoves.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(15, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Number of moves:"
        '
        'Undo
        '
        Me.Undo.Enabled = False
        Me.Undo.Location = New System.Drawing.Point(166, 350)
        Me.Undo.Name = "Undo"
        Me.Undo.Size = New System.Drawing.Size(143, 28)
        Me.Undo.TabIndex = 13
        Me.Undo.Text = "Undo"
        Me.Undo.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(315, 351)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(143, 28)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Website"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(626, 395)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Undo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.numberOfMoves)
        Me.Controls.Add(Me.t1Una)
        Me.Controls.Add(Me.t0Una)
        Me.Controls.Add(Me.t2Una)
        Me.Controls.Add(Me.Start)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumberOfDisks)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Towers of Hanoi"
        CType(Me.NumberOfDisks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Tower2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Tower0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Disk8 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk7 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk6 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk5 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk3 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk4 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Disk1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Base As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Tower1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents NumberOfDisks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Start As System.Windows.Forms.Button
    Friend WithEvents t2Una As System.Windows.Forms.Label
    Friend WithEvents t0Una As System.Windows.Forms.Label
    Friend WithEvents t1Una As System.Windows.Forms.Label
    Friend WithEvents numberOfMoves As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Undo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
