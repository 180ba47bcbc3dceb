' Runs a three-pole disk-stacking puzzle on a form, with the disks drawn as PowerPacks oval
' shapes. Per-pole counts, top-disk indexes and a pole-by-height grid track where each disk sits.
' Start scatters the chosen number of disks at random but in valid stacks. A mouse press lifts the
' top disk of the pole under the cursor if it may go onto another pole, moving the mouse drags it,
' and releasing drops it on the pole under the cursor or sends it back. Undo reverses the last
' move, and filling pole 2 with every disk ends the game through InitializeGame.
Imports Microsoft.VisualBasic.PowerPacks

Public Class Form1
    ''' <summary>
    ''' The eight disk shapes by index; every legality test treats a lower index as smaller, and the
    ''' value 8 marks an empty pole, so any disk may go onto it.
    ''' </summary>
    Dim disks(7) As OvalShape
    Dim initialized As Boolean = False
    ''' <summary>
    ''' position is each disk's pole from Start; onPole counts the disks per pole; poleTop is the
    ''' index of each pole's top disk, or 8 if the pole is empty; pole(p, k) is the disk at height k
    ''' (counting from 1) on pole p.
    ''' </summary>
    Dim position(7), onPole(2), poleTop(2), pole(2, 8) As Integer
    Dim gameOn As Boolean
    ''' <summary>
    ''' activeDisk is the lifted disk, or -1 when nothing is being dragged; fromPole is the pole it
    ''' came from.
    ''' </summary>
    Dim activeDisk, fromPole As Integer
    Dim activeLocation As Point
    Dim startTime As DateTime
    ''' <summary>
    ''' lastmove holds the source and destination poles of the last move for Undo; poles holds each
    ''' pole's X centre line; orig is the Y baseline, so a disk at height k sits at orig - 20 * k.
    ''' </summary>
    Dim lastmove(1), poles(2), orig As Integer
    Private Sub InitializeGame() 'this may be called many times at the beginning of a new game
        orig = Base.Top - 1
        poles(0) = Tower0.X1 : poles(1) = Tower1.X1 : poles(2) = Tower2.X1
        disks(0) = Disk1 : disks(1) = Disk2 : disks(2) = Disk3 : disks(3) = Disk4
        disks(4) = Disk5 : disks(5) = Disk6 : disks(6) = Disk7 : disks(7) = Disk8
        initialized = True
        Randomize()
        ' Pole 2 is counted as holding all eight disks with disk 0 on top, but the pole grid is
        ' not filled here; gameOn False blocks mouse moves until Start rebuilds the state.
        onPole(0) = 0 : onPole(1) = 0 : onPole(2) = 8
        poleTop(0) = 8 : poleTop(1) = 8 : poleTop(2) = 0
        activeDisk = -1
        Undo.Enabled = False
        gameOn = False
    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeGame()
    End Sub
    Private Sub NumberOfDisks_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberOfDisks.ValueChanged
        ' ValueChanged can fire while the designer sets Value, which is before InitializeGame fills
        ' disks().
        If initialized Then
            InitializeGame()
            ' Disks below the chosen count are shown and stacked on pole 2 with disk 0 highest;
            ' for a count of 3, disk 2 sits at orig - 20, disk 1 at orig - 40 and disk 0 at orig -
            ' 60, each centred by subtracting half its width.
            For a = 0 To 7
                disks(a).Visible = NumberOfDisks.Value > a
                If disks(a).Visible Then
                    disks(a).Location = New Point(poles(2) - disks(a).Width / 2, CType(orig - 20 * (NumberOfDisks.Value - a), Integer))
                End If
            Next
        End If
    End Sub
    Private Sub Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Start.Click
        onPole(0) = 0 : onPole(1) = 0 : onPole(2) = 0
        poleTop(0) = -1 : poleTop(1) = -1 : poleTop(2) = -1
        ' Disks are placed from the highest index down, so every stack has lower indexes above
        ' higher ones and the random layout is legal; poleTop ends as the last disk placed on each
        ' pole.
        For a = NumberOfDisks.Value - 1 To 0 Step -1
            position(a) = Int(Rnd() * 3)
            onPole(position(a)) += 1
            disks(a).Location = New Point(poles(position(a)) - disks(a).Width / 2, orig - 20 * onPole(position(a)))
            pole(position(a), onPole(position(a))) = a
            poleTop(position(a)) = a
        Next
        ' A pole that received no disk still holds -1, which becomes the empty marker 8.
        If poleTop(0) = -1 Then poleTop(0) = 8
        If poleTop(1) = -1 Then poleTop(1) = 8
        If poleTop(2) = -1 Then poleTop(2) = 8
        gameOn = True
        startTime = Now()
        numberOfMoves.Text = 0
        Undo.Enabled = False
    End Sub
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Cleared first so that every early exit leaves no disk lifted.
        activeDisk = -1 'Code aborts this way many times
        If gameOn Then
            Dim x As Integer = e.X
            ' The pole is chosen by the midpoints between poles: with poles at 100, 200 and 300, x
            ' below 150 is pole 0, x above 250 is pole 2, and anything else is pole 1.
            If x < CInt((poles(1) + poles(0)) / 2) Then
                ' The top disk is raised to orig - 215 if its index is lower than the top of
                ' either other pole; for each other pole where it is not, the matching t0Una,
                ' t1Una or t2Una shape is shown, and MouseUp refuses drops onto a pole whose shape
                ' is visible.
                If poleTop(0) <> 8 Then
                    activeLocation = disks(poleTop(0)).Location
                    If poleTop(0) < poleTop(1) Then
                        disks(poleTop(0)).Location = New Point(disks(poleTop(0)).Location.X, orig - 215)
                        activeDisk = poleTop(0) : fromPole = 0
                    Else
                        t1Una.Visible = True
                    End If
                    If poleTop(0) < poleTop(2) Then
                        disks(poleTop(0)).Location = New Point(disks(poleTop(0)).Location.X, orig - 215)
                        activeDisk = poleTop(0) : fromPole = 0
                    Else
                        t2Una.Visible = True
                    End If
                End If
            ElseIf x > CInt((poles(1) + poles(2)) / 2) Then
                If poleTop(2) <> 8 Then
                    activeLocation = disks(poleTop(2)).Location
                    If poleTop(2) < poleTop(1) Then
                        disks(poleTop(2)).Location = New Point(disks(poleTop(2)).Location.X, orig - 215)
                        activeDisk = poleTop(2) : fromPole = 2
                    Else
                        t1Una.Visible = True
                    End If
                    If poleTop(2) < poleTop(0) Then
                        disks(poleTop(2)).Location = New Point(disks(poleTop(2)).Location.X, orig - 215)
                        activeDisk = poleTop(2) : fromPole = 2
                    Else
                        t0Una.Visible = True
                    End If
                End If
            Else
                If poleTop(1) <> 8 Then
                    activeLocation = disks(poleTop(1)).Location
                    If poleTop(1) < poleTop(0) Then
                        disks(poleTop(1)).Location = New Point(disks(poleTop(1)).Location.X, orig - 215)
                        activeDisk = poleTop(1) : fromPole = 1
                    Else
                        t0Una.Visible = True
                    End If
                    If poleTop(1) < poleTop(2) Then
                        disks(poleTop(1)).Location = New Point(disks(poleTop(1)).Location.X, orig - 215)
                        activeDisk = poleTop(1) : fromPole = 1
                    Else
                        t2Una.Visible = True
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Copied and cleared at once so that MouseMove stops dragging before the drop is handled.
        Dim ad As Integer = activeDisk
        activeDisk = -1
        If ad <> -1 Then
            Dim x As Integer = e.X
            If x < CInt((poles(1) + poles(0)) / 2) Then
                ' A drop onto the source pole, or onto a pole flagged in MouseDown, puts the disk
                ' back where it was lifted from.
                If t0Una.Visible Or fromPole = 0 Then
                    disks(ad).Location = activeLocation
                Else
                    ' The disk is pushed onto the target and popped from the source; the source's
                    ' new top is read from the grid at its reduced height, or set to 8 if the
                    ' source is now empty.
                    onPole(0) += 1
                    disks(ad).Location = New Point(poles(0) - disks(ad).Width / 2, orig - 20 * onPole(0))
                    poleTop(0) = ad
                    onPole(fromPole) -= 1
                    pole(0, onPole(0)) = ad
                    If onPole(fromPole) = 0 Then
                        poleTop(fromPole) = 8
                    Else
                        poleTop(fromPole) = pole(fromPole, onPole(fromPole))
                    End If
                    numberOfMoves.Text = Int(numberOfMoves.Text) + 1
                    ' Only one move is remembered, so Undo can reverse only the latest one.
                    lastmove(0) = fromPole : lastmove(1) = 0
                    Undo.Enabled = True
                End If
            ElseIf x > CInt((poles(1) + poles(2)) / 2) Then
                If t2Una.Visible Or fromPole = 2 Then
                    disks(ad).Location = activeLocation
                Else
                    onPole(2) += 1
                    disks(ad).Location = New Point(poles(2) - disks(ad).Width / 2, orig - 20 * onPole(2))
                    poleTop(2) = ad
                    pole(2, onPole(2)) = ad
                    onPole(fromPole) -= 1
                    If onPole(fromPole) = 0 Then
                        poleTop(fromPole) = 8
                    Else
                        poleTop(fromPole) = pole(fromPole, onPole(fromPole))
                    End If
                    numberOfMoves.Text = Int(numberOfMoves.Text) + 1
                    lastmove(0) = fromPole : lastmove(1) = 2
                    Undo.Enabled = True
                End If
                ' The win test runs on any release over pole 2, including a returned disk;
                ' InitializeGame then sets gameOn False, so the board stays frozen until Start is
                ' pressed.
                If onPole(2) = NumberOfDisks.Value Then
                    Dim Difference As TimeSpan = Now - startTime
                    MsgBox("You solved the puzzle in " & numberOfMoves.Text & " turns, Elapsed time " & Difference.ToString, MsgBoxStyle.OkOnly, "C O N G R A T U L A T I O N S")
                    InitializeGame()
                End If
            Else
                If t1Una.Visible Or fromPole = 1 Then
                    disks(ad).Location = activeLocation
                Else
                    onPole(1) += 1
                    disks(ad).Location = New Point(poles(1) - disks(ad).Width / 2, orig - 20 * onPole(1))
                    pole(1, onPole(1)) = ad
                    poleTop(1) = ad
                    onPole(fromPole) -= 1
                    If onPole(fromPole) = 0 Then
                        poleTop(fromPole) = 8
                    Else
                        poleTop(fromPole) = pole(fromPole, onPole(fromPole))
                    End If
                    numberOfMoves.Text = Int(numberOfMoves.Text) + 1
                    lastmove(0) = fromPole : lastmove(1) = 1
                    Undo.Enabled = True
                End If
            End If
        End If
        ' The flag shapes are hidden on every release, including when no disk was lifted.
        t0Una.Visible = False : t1Una.Visible = False : t2Una.Visible = False
    End Sub
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If activeDisk <> -1 Then
            ' The disk's left edge follows the cursor X while the disk stays at the lifted height.
            disks(activeDisk).Location = New Point(e.X, orig - 215)
        End If
    End Sub
    Private Sub Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Undo.Click
        ' Disabled at once, so only one step back is possible until the next move.
        Undo.Enabled = False
        ' Reverses lastmove: the destination loses a disk and the source gains one, and the moved
        ' disk is read from the destination's poleTop before that entry is overwritten, so this
        ' order must stay. For example, after disk 0 moved from pole 1 to pole 2, undo sets
        ' pole(1, n) = 0 and poleTop(1) = 0, and pole 2's top becomes the disk below it, or 8.
        onPole(lastmove(1)) -= 1 : onPole(lastmove(0)) += 1
        pole(lastmove(0), onPole(lastmove(0))) = poleTop(lastmove(1))
        poleTop(lastmove(0)) = poleTop(lastmove(1))
        If onPole(lastmove(1)) = 0 Then
            poleTop(lastmove(1)) = 8
        Else
            poleTop(lastmove(1)) = pole(lastmove(1), onPole(lastmove(1)))
        End If
        ' The moved disk is redrawn centred on the source pole at its restored height; the move
        ' counter is left unchanged.
        disks(poleTop(lastmove(0))).Location = New Point(poles(lastmove(0)) - disks(poleTop(lastmove(0))).Width / 2, orig - 20 * onPole(lastmove(0)))
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts explorer.exe with a fixed argument in a minimized window that takes focus.
        Shell("explorer.exe http://www.tower-site.example", vbMinimizedFocus)
    End Sub
End Class
