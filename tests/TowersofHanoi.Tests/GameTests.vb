' Form1 as the program shows it; the mouse reaches it through its own MouseDown, MouseMove and
' MouseUp events, as the shape container hands them on. Tops: a disk at height k on a tower
' has Top 237 - 20 * k, and a lifted disk has Top 22.
Public Class GameTests
    ''' <summary>
    ''' These are the x centres of towers 0, 1 and 2 in form coordinates. Press and Release aim at
    ''' them, and Towers matches disk centres against them.
    ''' </summary>
    Private Shared ReadOnly TowerX As Integer() = {98, 308, 518}

    Private Class PlayedForm
        Inherits Form1

        Public Sub Press(x As Integer)
            ' Calling OnMouseDown raises the form's MouseDown event, the same way the container's
            ' forwarding does. The x is already in form coordinates.
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, x, 200, 0))
        End Sub

        Public Sub Release(x As Integer)
            ' The move comes before the release and sits 40 pixels off the target, so the drop
            ' counts only where the button is let go. Both events use y 30, close to a lifted
            ' disk's Top of 22.
            OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, x - 40, 30, 0))
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, x, 30, 0))
        End Sub

        Public Sub Drag(fromTower As Integer, toTower As Integer)
            Press(TowerX(fromTower))
            Release(TowerX(toTower))
        End Sub

        Public ReadOnly Property Disks As Microsoft.VisualBasic.PowerPacks.OvalShape()
            Get
                ' The disks are listed smallest first. With eight disks on one tower, Disk1 is at
                ' height 8, which gives a Top of 77.
                Return {Disk1, Disk2, Disk3, Disk4, Disk5, Disk6, Disk7, Disk8}
            End Get
        End Property

        Public ReadOnly Property Markers As Label()
            Get
                Return {t0Una, t1Una, t2Una}
            End Get
        End Property

        ' The tower each of the first n disks stands on, checking that each stands on one and every
        ' stack is legal.
        Public Function Towers(n As Integer) As Integer()
            ' Every entry starts at -1, so a disk that matches no tower is left at -1 and fails
            ' the check at the end.
            Dim where = Enumerable.Repeat(-1, n).ToArray()
            For Each tower In {0, 1, 2}
                Dim height = 0
                ' Disks are counted from largest to smallest, so each match must sit exactly one
                ' step above the last. For example, disks 2 and 0 on a tower need Tops 217 and
                ' 197. A smaller disk under a larger one, a gap in the stack or a lifted disk all
                ' give a different Top and fail the check.
                For disk = n - 1 To 0 Step -1
                    ' Width / 2 is floating division in VB. The one-pixel tolerance covers a
                    ' centre that falls on a half pixel.
                    If Math.Abs(Disks(disk).Location.X + Disks(disk).Width / 2 - TowerX(tower)) <= 1 Then
                        height += 1
                        Assert.Equal(237 - 20 * height, Disks(disk).Top)
                        where(disk) = tower
                    End If
                Next
            Next
            Assert.DoesNotContain(-1, where)
            Return where
        End Function

        ' Starts games of three disks until each stands on a tower of its own.
        Public Function StartApart() As Integer()
            NumberOfDisks.Value = 3
            ' Start scatters the disks at random, so it is retried up to 500 times. In the result,
            ' where(1) to where(2) puts the middle disk on the largest, which is always a legal
            ' first move.
            For i = 1 To 500
                Start.PerformClick()
                Dim where = Towers(3)
                If where(0) <> where(1) AndAlso where(1) <> where(2) AndAlso where(0) <> where(2) Then Return where
            Next
            Throw New Exception("Start never set the disks apart")
        End Function
    End Class

    Private Shared Function Shown() As PlayedForm
        Dim f As New PlayedForm()
        ' The form is shown so it runs its load and its controls have handles before the mouse
        ' events arrive.
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub Start_ShowsEightDisksOnTheThirdTower()
        Using f = Shown()
            Assert.Equal({2, 2, 2, 2, 2, 2, 2, 2}, f.Towers(8))
            Assert.All(f.Disks, Sub(d) Assert.True(d.Visible))
            Assert.Equal("0", f.numberOfMoves.Text)
            Assert.False(f.Undo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NumberOfDisks_PreviewsThatManyOnTheThirdTower()
        Using f = Shown()
            f.NumberOfDisks.Value = 3
            Assert.Equal({2, 2, 2}, f.Towers(3))
            Assert.Equal({True, True, True, False, False, False, False, False}, f.Disks.Select(Function(d) d.Visible))

            Dim where = f.StartApart()
            f.Drag(where(1), where(2))
            ' The game has one move in it here. Changing the count must clear Undo and end the
            ' game, so the press on tower 2 lifts nothing and both disks keep their stacked Tops.
            f.NumberOfDisks.Value = 2
            Assert.False(f.Undo.Enabled)
            f.Press(TowerX(2))
            Assert.Equal({2, 2}, f.Towers(2))
        End Using
    End Sub

    <Fact>
    Public Sub Start_ScattersTheDisksInLegalStacks()
        Using f = Shown()
            f.NumberOfDisks.Value = 4
            Dim used As New HashSet(Of Integer)
            ' The scatter is random, so twenty starts are expected to use all three towers at
            ' least once. Every start must also reset the move count.
            For i = 1 To 20
                f.Start.PerformClick()
                used.UnionWith(f.Towers(4))
                Assert.Equal("0", f.numberOfMoves.Text)
            Next
            Assert.Equal(3, used.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Drag_PutsTheDiskOnATowerItFits()
        Using f = Shown()
            Dim where = f.StartApart()
            f.Drag(where(1), where(2))
            Assert.Equal(where(2), f.Towers(3)(1))
            Assert.Equal("1", f.numberOfMoves.Text)
            Assert.True(f.Undo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Drag_RefusedPressesAndDropsMoveNothing()
        Using f = Shown()
            f.Press(TowerX(2))
            ' Before any Start, a press lifts nothing: Disk1 stays at height 8.
            Assert.Equal(77, f.Disk1.Top)
            f.Release(TowerX(0))

            Dim where = f.StartApart()
            f.Press(TowerX(where(2)))
            ' The largest disk stays at 217, height 1, because its press is refused. Markers
            ' appear over the two towers that hold smaller disks.
            Assert.Equal(217, f.Disk3.Top)
            Assert.True(f.Markers(where(0)).Visible AndAlso f.Markers(where(1)).Visible)
            f.Release(TowerX(where(0)))
            Assert.False(f.Markers(where(0)).Visible)

            f.Press(TowerX(where(1)))
            ' The middle disk can be lifted. Only the tower holding the smallest disk is marked,
            ' since the largest disk can take it.
            Assert.Equal(22, f.Disk2.Top)
            Assert.True(f.Markers(where(0)).Visible)
            Assert.False(f.Markers(where(2)).Visible)
            f.Release(TowerX(where(0)))
            ' A drop on the wrong tower or on its own tower puts the disk back, and the move count
            ' stays at 0.
            f.Drag(where(1), where(1))
            Assert.Equal(where, f.Towers(3))
            Assert.Equal("0", f.numberOfMoves.Text)

            f.Drag(where(0), where(1))
            ' where(0) is empty after the previous drag, so this press lifts nothing and the count
            ' stays at 1.
            f.Drag(where(0), where(2))
            Assert.Equal({where(1), where(1), where(2)}, f.Towers(3))
            Assert.Equal("1", f.numberOfMoves.Text)
        End Using
    End Sub

    ' Moves disks 0 to k onto the target tower, the smaller ones out of the way first.
    Private Shared Sub Solve(f As PlayedForm, where As Integer(), k As Integer, target As Integer)
        If k < 0 Then Return
        If where(k) <> target Then
            ' Towers are numbered 0 to 2, so 3 minus two different towers gives the third. For
            ' example, disk k on 0 with target 2 sends the smaller disks to 1 first. Only where(k)
            ' is updated here, and the deeper calls keep the smaller entries in step.
            Solve(f, where, k - 1, 3 - where(k) - target)
            f.Drag(where(k), target)
            where(k) = target
        End If
        Solve(f, where, k - 1, target)
    End Sub

    <Fact>
    Public Sub Win_ShowsTheMovesAndTimeThenResets()
        Using f = Shown()
            f.NumberOfDisks.Value = 8
            Dim where As Integer()
            Do
                f.Start.PerformClick()
                where = f.Towers(8)
            Loop While where.All(Function(tower) tower = 2)
            Dim caption As String = Nothing, message As String = Nothing
            ' This Forms timer ticks only while messages are pumped. Solve runs on this thread, so
            ' the tick is handled inside the modal loop of the win message box. There it reads the
            ' box's caption and its private message text by reflection, then closes it so Solve
            ' can return.
            Using dismiss As New Timer With {.Interval = 200}
                AddHandler dismiss.Tick,
                    Sub()
                        dismiss.Stop()
                        Dim box = Application.OpenForms.Cast(Of Form)().First(Function(open) open IsNot f)
                        caption = box.Text
                        message = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box))
                        box.Close()
                    End Sub
                dismiss.Start()
                Solve(f, where, 7, 2)
            End Using
            Assert.Equal("C O N G R A T U L A T I O N S", caption)
            ' numberOfMoves still holds the final count when the box is read, and the elapsed time
            ' is given as hh:mm:ss.
            Assert.Matches("^You solved the puzzle in " & f.numberOfMoves.Text & " turns, Elapsed time \d\d:\d\d:\d\d", message)
            Assert.False(f.Undo.Enabled)
            f.Press(TowerX(2))
            ' After the win, a press on the solved tower lifts nothing.
            Assert.Equal(77, f.Disk1.Top)
        End Using
    End Sub

    <Fact>
    Public Sub Undo_PutsTheLastDiskBackOnce()
        Using f = Shown()
            Dim where = f.StartApart()
            f.Drag(where(1), where(2))
            f.Undo.PerformClick()
            Assert.Equal(where, f.Towers(3))
            Assert.False(f.Undo.Enabled)

            f.Drag(where(1), where(2))
            ' Start also clears Undo after a move.
            f.Start.PerformClick()
            Assert.False(f.Undo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Website_OpensTheAddressThroughExplorer()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim explorer = IO.Path.Combine(folder, "explorer.exe")
        ' A shell script named explorer.exe is put first on PATH. It writes the arguments it
        ' receives to explorer.exe.txt.
        IO.File.WriteAllText(explorer, "#!/bin/sh" & vbLf & "echo ""$*"" > ""$0.txt""" & vbLf)
        Process.Start("chmod", "+x " & explorer).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Try
            Using f = Shown()
                f.Button1.PerformClick()
            End Using
            Dim given = explorer & ".txt"
            ' The process runs apart from the test, so the file is polled for up to 10 seconds,
            ' 100 tries of 100 ms.
            For i = 1 To 100
                If IO.File.Exists(given) AndAlso IO.File.ReadAllText(given).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://www.tower-site.example" & vbLf, IO.File.ReadAllText(given))
        Finally
            ' PATH is restored and the folder removed even when an assertion fails.
            Environment.SetEnvironmentVariable("PATH", path)
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Closing_TheWindow_EndsTheProgramAndSavesSettings()
        Dim app = Towers_of_Hanoi.My.MyProject.Application
        Dim saved = False
        AddHandler Towers_of_Hanoi.My.MySettings.Default.SettingsSaving, Sub() saved = True
        Dim shown As Form = Nothing
        ' Run blocks until the main form closes. The timer closes the first open form after 500
        ' ms, from inside that message loop.
        Dim close As New Timer With {.Interval = 500}
        AddHandler close.Tick, Sub()
                                   close.Stop()
                                   shown = app.OpenForms(0)
                                   shown.Close()
                               End Sub
        close.Start()
        app.Run(New String() {})
        Assert.IsType(Of Form1)(shown)
        Assert.Equal("Towers of Hanoi", shown.Text)
        Assert.Empty(app.OpenForms)
        ' SettingsSaving must have been raised while the application shut down.
        Assert.True(saved)
    End Sub
End Class
