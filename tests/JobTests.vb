' What the program does for its user, each through New Form1 as the program starts it. The runner
' sits beside the program, so Application.StartupPath holds Songs and config.bin.
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from this path being absent, so Form1 starts with its default options
    ''' unless a test writes the file first, as the start test does.
    ''' </summary>
    Private ReadOnly config As String = Application.StartupPath & "\config.bin"
    ''' <summary>
    ''' Kept so Dispose can restore the real console; because this field's name hides
    ''' System.Console, the class is named in full wherever it is used.
    ''' </summary>
    Private ReadOnly console As TextWriter = System.Console.Out
    Private output As New StringWriter

    Public Sub New()
        File.Delete(config)
        System.Console.SetOut(output)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System.Console.SetOut(console)
        ' The open forms are copied to a list first, because disposing a form removes it from
        ' Application.OpenForms while the loop would still be walking it.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    ' What the DirectMusic stand-in printed since the last call.
    Private Function Heard() As String
        Heard = output.ToString()
        ' Clearing after reading means each call returns only what was printed since the previous
        ' call.
        output.GetStringBuilder().Clear()
    End Function

    ' Raises a control's or timer's event as a click, double-click or tick does.
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        ' The protected On* method is called by reflection so that every handler attached to the
        ' event runs, just as a real click or tick would run them; a wrong name makes GetMethod
        ' return Nothing and Invoke fail.
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Private Shared Sub Click(ByVal link As LinkLabel)
        ' The event names the label's first link, which is the one a click on the label lands on.
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    ' A song ends, and the timer's next tick looks at it.
    Private Shared Sub SongEnds(ByVal f As Form1)
        MidiPlayer.StopSong()
        ' The tick is raised directly, so the test does not wait for the timer's interval.
        Raise(f.tmrSongLoop, "OnTick", EventArgs.Empty)
    End Sub

    ' Clicks the menu item and does, in each dialog that opens in turn, what the user does there.
    Private Shared Sub Answer(ByVal item As MenuItem, ByVal ParamArray user() As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim answered As New List(Of Form)
        ' While PerformClick blocks in a modal dialog's message loop, this timer still ticks, and
        ' that is how each dialog gets answered.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' A dialog counts only once: it must not be Form1, must be visible
                               ' and must not have been answered yet, so the nth dialog receives
                               ' user(n - 1).
                               Dim d As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) Not TypeOf x Is Form1 AndAlso x.Visible AndAlso Not answered.Contains(x))
                               If d Is Nothing Then Return
                               answered.Add(d)
                               Try
                                   ' One dialog more than there are actions is a failure.
                                   If answered.Count > user.Length Then Throw New Exception("Unexpected dialog " & d.Text)
                                   user(answered.Count - 1)(d)
                               Catch ex As Exception
                                   ' The error is kept, not thrown, so it does not escape into the
                                   ' modal loop; closing the dialog ends that loop and lets
                                   ' PerformClick return.
                                   failure = ex
                                   d.Close()
                               End Try
                           End Sub
        t.Start()
        item.PerformClick()
        t.Dispose()
        ' Rethrown here, after the dialog is gone, so a failed assertion inside a dialog fails the
        ' test.
        If failure IsNot Nothing Then Throw failure
        ' Fewer dialogs than actions fails here; for example, two actions and a single dialog give
        ' 2 against 1.
        Assert.Equal(user.Length, answered.Count)
    End Sub

    ' Types the text into Find Song's input box and presses OK.
    Private Shared Function Typed(ByVal text As String) As Action(Of Form)
        Return Sub(d)
                   ' Single() requires the input box to hold exactly one TextBox.
                   d.Controls.OfType(Of TextBox).Single().Text = text
                   d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    Private Function Saved() As Object()
        Using br As New BinaryReader(File.OpenRead(config))
            ' The fields are read in the order the start test writes them: first color, the
            ' MenuItem5, MenuItem15 and MenuItem6 states, then second color.
            Return New Object() {br.ReadString(), br.ReadBoolean(), br.ReadBoolean(), br.ReadBoolean(), br.ReadString()}
        End Using
    End Function

    <Fact>
    Public Sub Start_ListsSongsInNameOrderAndAppliesSavedOptions()
        Using bw As New BinaryWriter(File.Create(config))
            bw.Write("Gold") : bw.Write(True) : bw.Write(False) : bw.Write(True) : bw.Write("Navy")
        End Using
        Dim f As New Form1

        Assert.Equal("Mini-Hymn Player", f.Text)
        ' Name order puts Amazing before Holy before Rock.
        Assert.Equal(New String() {"Amazing_Grace.mid", "Holy_Holy_Holy.mid", "Rock_of_Ages.mid"}, f.cmboSongs.Items.Cast(Of String))
        Assert.True(f.MenuItem5.Checked And f.TopMost)
        Assert.False(f.MenuItem15.Checked)
        Assert.True(f.MenuItem6.Checked)
        Assert.Equal(0.75, f.Opacity)
        ' 6000 is the middle of the bar, which the volume test shows to be volume 0: bar value =
        ' volume + 6000.
        Assert.Equal(6000, f.ProgressBar1.Value)
        Assert.DoesNotContain("play", Heard())
    End Sub

    <Fact>
    Public Sub Play_PlaysTheLastPickedSongElseTheFirst()
        Dim f As New Form1
        ' Discards what the start printed.
        Heard()
        Click(f.LinkLabel5)
        Dim played As String = Heard()
        ' With nothing picked, the first song plays.
        Assert.Contains("play " & Application.StartupPath & "\Songs\Amazing_Grace.mid", played)
        ' The performance that the play replaces is closed down.
        Assert.Contains("close down", played)
        ' The title drops the extension and turns underscores into spaces: Amazing_Grace.mid
        ' becomes Amazing Grace.
        Assert.Equal("Amazing Grace", f.lblTitle.Text)

        f.cmboSongs.SelectedIndex = 2
        Heard()
        Click(f.LinkLabel5)
        Assert.Contains("Rock_of_Ages.mid", Heard())
    End Sub

    <Fact>
    Public Sub PickingASong_PlaysIt()
        Dim f As New Form1
        ' Picking a song plays it without a click.
        f.cmboSongs.SelectedIndex = 1
        Assert.Contains("Holy_Holy_Holy.mid", Heard())
        Assert.Equal("Holy Holy Holy", f.lblTitle.Text)
    End Sub

    <Fact>
    Public Sub Stop_StopsAndNoSongFollows()
        Dim f As New Form1
        ' This mode moves on to the next song when one ends, so the test shows that Stop holds
        ' even then.
        f.MenuItem11.PerformClick()
        f.cmboSongs.SelectedIndex = 0
        Click(f.LinkLabel6)
        Assert.Contains("stop", Heard())
        Raise(f.tmrSongLoop, "OnTick", EventArgs.Empty)
        Assert.DoesNotContain("play", Heard())
    End Sub

    <Fact>
    Public Sub NextAndPrior_WrapAtTheEnds_AndShuffleJumpsStayInTheList()
        Dim f As New Form1
        f.cmboSongs.SelectedIndex = 0
        ' LinkLabel1 steps back, wrapping from 0 to 2; LinkLabel2 then steps from 2 to 0 and from
        ' 0 to 1.
        Click(f.LinkLabel1)
        Assert.Equal(2, f.cmboSongs.SelectedIndex)
        Click(f.LinkLabel2)
        Click(f.LinkLabel2)
        Assert.Equal(1, f.cmboSongs.SelectedIndex)
        Assert.Contains("Holy_Holy_Holy.mid", Heard())

        f.MenuItem13.PerformClick()
        For i As Integer = 1 To 30
            Click(f.LinkLabel2)
            Assert.InRange(f.cmboSongs.SelectedIndex, 0, 2)
            Click(f.LinkLabel1)
            Assert.InRange(f.cmboSongs.SelectedIndex, 0, 2)
        Next
    End Sub

    <Fact>
    Public Sub LouderAndQuieter_MoveTheVolumeWithinItsRange()
        Dim f As New Form1
        ' One step is 1000: the bar goes from 6000 to 7000 and the volume printed goes from 0 to
        ' 1000.
        Click(f.LinkLabel4)
        Assert.Equal(7000, f.ProgressBar1.Value)
        Assert.Contains("volume 1000", Heard())
        For i As Integer = 1 To 6
            Click(f.LinkLabel4)
        Next
        ' Six clicks from 7000 would reach 13000 without a limit, so the bar stops at 12000, which
        ' is volume 6000.
        Assert.Equal(12000, f.ProgressBar1.Value)
        For i As Integer = 1 To 13
            Click(f.LinkLabel3)
        Next
        Assert.Equal(0, f.ProgressBar1.Value)
        ' Twelve clicks bring 12000 down to 0, and the thirteenth is held at the floor, so the
        ' last volume printed is -6000.
        Assert.EndsWith("volume -6000" & Environment.NewLine, Heard())
    End Sub

    <Fact>
    Public Sub PlayModes_DecideWhatFollowsASongThatEnds()
        Dim f As New Form1
        f.cmboSongs.SelectedIndex = 2
        Heard()
        SongEnds(f)
        ' With no play mode chosen, nothing follows a song that ends.
        Assert.DoesNotContain("play", Heard())

        f.MenuItem12.PerformClick()
        SongEnds(f)
        ' MenuItem12 plays the same song again.
        Assert.Contains("Rock_of_Ages.mid", Heard())

        f.MenuItem11.PerformClick()
        SongEnds(f)
        ' MenuItem11 moves on, wrapping from the last index, 2, back to 0.
        Assert.Equal(0, f.cmboSongs.SelectedIndex)
        Assert.Contains("Amazing_Grace.mid", Heard())

        ' A random pick of the song that ended changes nothing, so a later tick tries again.
        f.MenuItem13.PerformClick()
        ' The play modes exclude one another: choosing random clears MenuItem11.
        Assert.False(f.MenuItem11.Checked)
        For i As Integer = 1 To 20
            SongEnds(f)
        Next
        ' The output is not cleared inside the loop, so any of the 20 endings may supply the play.
        Assert.Contains("play", Heard())
    End Sub

    <Fact>
    Public Sub FindSong_TriesTheTextThenUnderscores_ElseSaysNotFound()
        Dim f As New Form1
        ' A piece of the name, in another case, finds Rock_of_Ages.mid.
        Answer(f.MenuItem16, Typed("rock"))
        Assert.Equal(2, f.cmboSongs.SelectedIndex)
        ' Holy Holy fails as typed and matches once its spaces become underscores.
        Answer(f.MenuItem16, Typed("Holy Holy"))
        Assert.Equal(1, f.cmboSongs.SelectedIndex)
        ' A second dialog opens for the miss and is closed, and the selection stays where it was.
        Answer(f.MenuItem16, Typed("Silent Night"), Sub(message) message.Close())
        Assert.Equal(1, f.cmboSongs.SelectedIndex)
    End Sub

    <Fact>
    Public Sub DoubleClickingTheTitle_ShowsThePlaylistWithTheCurrentSong()
        Dim f As New Form1
        ' The form is shown because a child of a hidden form always reports Visible as False.
        f.Show()
        Click(f.LinkLabel5)
        f.cmboSongs.Visible = False
        Raise(f.lblTitle, "OnDoubleClick", EventArgs.Empty)
        Assert.True(f.cmboSongs.Visible)
        Assert.False(f.lblTitle.Visible)
        ' The playlist opens on the song being played, index 0 here, since Play ran with nothing
        ' picked.
        Assert.Equal(0, f.cmboSongs.SelectedIndex)
    End Sub

    <Fact>
    Public Sub ChooseColors_OkaySavesTheChoice_CancelChangesNothing()
        Dim f As New Form1
        Answer(f.MenuItem2, Sub(d)
                                Dim theme As frmTheme = d
                                theme.cmboFirstColor.SelectedItem = "Lavender"
                                theme.cmboSecondColor.SelectedItem = "PaleGoldenrod"
                                ' ARGB values are compared because Color equality also compares
                                ' whether a color is named, and the preview's color may not be.
                                Assert.Equal(Color.Lavender.ToArgb(), theme.PictureBox1.BackColor.ToArgb())
                                ' Button1 confirms the choice, so the chosen colors reach
                                ' config.bin.
                                theme.Button1.PerformClick()
                            End Sub)
        Assert.Equal("Lavender", Saved()(0))
        Assert.Equal("PaleGoldenrod", Saved()(4))

        Answer(f.MenuItem2, Sub(d)
                                Dim theme As frmTheme = d
                                theme.cmboFirstColor.SelectedItem = "Red"
                                ' Button2 cancels, and the file keeps Lavender.
                                theme.Button2.PerformClick()
                            End Sub)
        Assert.Equal("Lavender", Saved()(0))
    End Sub

    <Fact>
    Public Sub AlwaysOnTop_Toggles()
        Dim f As New Form1
        f.MenuItem5.PerformClick()
        Assert.True(f.MenuItem5.Checked And f.TopMost)
        f.MenuItem5.PerformClick()
        Assert.False(f.MenuItem5.Checked Or f.TopMost)
    End Sub

    <Fact>
    Public Sub DrawWallpaper_TogglesTheTileUnderTheGradient()
        Dim f As New Form1
        f.Show()
        Dim withTile As New Bitmap(f.Width, f.Height)
        f.DrawToBitmap(withTile, New Rectangle(0, 0, f.Width, f.Height))
        ' The tile is shown at the start, so the first click turns it off.
        f.MenuItem15.PerformClick()
        Assert.False(f.MenuItem15.Checked)
        Dim without As New Bitmap(f.Width, f.Height)
        f.DrawToBitmap(without, New Rectangle(0, 0, f.Width, f.Height))
        ' The pixel at the left edge, halfway down, differs once the tile is gone.
        Assert.NotEqual(withTile.GetPixel(2, f.Height \ 2), without.GetPixel(2, f.Height \ 2))
    End Sub

    <Fact>
    Public Sub Transparent_Toggles()
        Dim f As New Form1
        f.MenuItem6.PerformClick()
        Assert.Equal(0.75, f.Opacity)
        f.MenuItem6.PerformClick()
        ' Opacity is 1 at the start; each click switches it between 1 and 0.75.
        Assert.Equal(1, f.Opacity)
    End Sub

    <Fact>
    Public Sub Options_AreKeptForTheNextStart()
        Dim f As New Form1
        f.MenuItem5.PerformClick()
        f.MenuItem15.PerformClick()
        f.MenuItem6.PerformClick()
        Answer(f.MenuItem2, Sub(d)
                                Dim theme As frmTheme = d
                                theme.cmboFirstColor.SelectedItem = "Gold"
                                theme.cmboSecondColor.SelectedItem = "Navy"
                                theme.Button1.PerformClick()
                            End Sub)
        ' Only what is on disk reaches the second form, because the first one is disposed before
        ' it is made.
        f.Dispose()

        Dim again As New Form1
        Assert.True(again.MenuItem5.Checked And again.TopMost)
        Assert.False(again.MenuItem15.Checked)
        Assert.Equal(0.75, again.Opacity)
        Answer(again.MenuItem2, Sub(d)
                                    Dim theme As frmTheme = d
                                    Assert.Equal("Gold", theme.cmboFirstColor.SelectedItem)
                                    Assert.Equal("Navy", theme.cmboSecondColor.SelectedItem)
                                    ' Cancelling leaves the saved options as they were.
                                    theme.Button2.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub About_OpensAndOkayClosesIt()
        Dim f As New Form1
        Dim shown As String = Nothing
        Answer(f.MenuItem14, Sub(d)
                                 Dim about As frmAbout = d
                                 shown = about.Label1.Text
                                 about.Button1.PerformClick()
                             End Sub)
        ' The About label shows the same title as the main window.
        Assert.Equal("Mini-Hymn Player", shown)
    End Sub

End Class
