' A MIDI jukebox window. The constructor builds a sorted song list from the Songs folder, loads
' saved display options and centres the volume. Playback always goes through the song combo box:
' its SelectedIndexChanged handler copies the index into SongIndex and calls StartSong, so next,
' previous, shuffle, repeat-all and search only move the selection. A timer polls the player and
' calls DoNextSong when a song ends, unless the user stopped or paused. Display options are
' written to config.bin by UpdateOptions and read back by LoadOptions in the same field order.
Imports System.IO

Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim IconGFX As Bitmap

    ''' <summary>
    ''' Full paths to the songs, in the same order as the file names in cmboSongs, so one index
    ''' serves both.
    ''' </summary>
    Dim Songs() As String
    Dim SongPlayer As MidiPlayer
    ''' <summary>
    ''' Set by the stop link and cleared by StartSong; while it is True the timer does not advance
    ''' to another song.
    ''' </summary>
    Dim SongStopped As Boolean
    Dim SongPaused As Boolean


    ''' <summary>
    ''' Play modes. The menu handlers set one of these and clear the other two, so at most one is
    ''' True. While all are False, DoNextSong does nothing when a song ends.
    ''' </summary>
    Dim Shuffle As Boolean
    Dim Repeat As Boolean
    Dim RepeatAll As Boolean

    Dim _SongTitle As String

    Dim SongIndex As Integer
    ''' <summary>
    ''' The volume, kept between SoundVolMin and SoundVolMax by ChangeVolume.
    ''' </summary>
    Dim _SoundVol As Integer

    Const SoundVolMin As Integer = -6000
    Const SoundVolMax As Integer = 6000

    ''' <summary>
    ''' The last screen position of the mouse during a drag. Each MouseMove moves the form by the
    ''' distance from this point.
    ''' </summary>
    Dim _StartXY As Point

    Dim _MouseDown As Boolean

    Dim _rec As Rectangle
    Dim ToolTip As String
    Dim imgCross As Bitmap

    ''' <summary>
    ''' The ends of the background gradient. They are chosen in the theme dialog and saved by
    ''' UpdateOptions.
    ''' </summary>
    Dim firstColor As Color
    Dim secondColor As Color

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SongPlayer = New MidiPlayer(Me)

        ' Each song is kept as "<StartupPath>\Songs\<file name>", the form StartSong turns into a
        ' title; the playlist shows the file names in the same order.
        Dim files() As String = Directory.GetFiles(Application.StartupPath & "\Songs", "*.mid")
        ' Songs and cmboSongs are both filled from this one sorted array, so their orders match.
        ' With no files, ReDim to -1 leaves an empty array.
        Array.Sort(files)
        ReDim Songs(files.Length - 1)
        For i As Integer = 0 To files.Length - 1
            Songs(i) = Application.StartupPath & "\Songs\" & Path.GetFileName(files(i))
            cmboSongs.Items.Add(Path.GetFileName(files(i)))
        Next

        ' This may be Nothing, so Paint checks it before tiling the wallpaper.
        imgCross = New System.Resources.ResourceManager(GetType(Form1)).GetObject("imgCross")

        ' LoadOptions runs before the volume is set. Setting SoundVol to 0 places the progress bar
        ' at its middle, 6000 of 12000.
        LoadOptions()
        SoundVol = 0
    End Sub

    Public Property SoundVol() As Integer
        Get
            Return _SoundVol
        End Get
        Set(ByVal Value As Integer)
            _SoundVol = Value

            ' Maps the signed volume onto the bar's 0..12000 range by adding SoundVolMax: -6000
            ' becomes 0 and 6000 becomes 12000. The setter does not clamp, so callers must pass
            ' values within range.
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = SoundVolMax * 2
            ProgressBar1.Value = Value + SoundVolMax

        End Set
    End Property
    Public Property SongTitle() As String
        Get
            Return _SongTitle
        End Get
        Set(ByVal Value As String)
            _SongTitle = Value
            lblTitle.Text = Value
        End Set
    End Property
    Sub ChangeToolTip(ByVal s As String)
        On Error Resume Next

        ' Repaints only when the text actually changes, not on every call.
        If ToolTip <> s Then
            ToolTip = s
            Invalidate()
        End If

    End Sub
    Sub ChangeVolume(ByVal vol As Integer)
        On Error Resume Next
        ' Clamps before storing. At 5500, one +1000 step gives 6500, which is stored as 6000.
        If vol < SoundVolMin Then vol = SoundVolMin
        If vol > SoundVolMax Then vol = SoundVolMax

        SoundVol = vol

        ' The player volume is set from the clamped value held in SoundVol.
        MidiPlayer.SetVolume(SoundVol)

        Dim TransparencyLevel As Double = vol

        TransparencyLevel /= 90
        TransparencyLevel += 52

        If TransparencyLevel > 115 Then TransparencyLevel = 115

        Invalidate()


    End Sub

    Private Sub tmrSongLoop_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSongLoop.Tick
        Try
            ' And does not short-circuit, so SongEnded is called on every tick whatever the flags
            ' are.
            If SongPlayer.SongEnded() And Not SongStopped And Not SongPaused Then
                DoNextSong()     ' start the next song
            End If
        Catch ex As Exception

        End Try
    End Sub
    Sub DoNextSong()

        On Error Resume Next

        ' Repeat replays the song at the current SongIndex directly, without touching the combo
        ' box.
        If Repeat Then
            StartSong()
        Else
            If RepeatAll Or Shuffle Then
                If Shuffle Then
                    Randomize()
                    ' CInt rounds, so the result is 0..Count-1, but the first and last items get
                    ' half the chance of the others. With 5 items, 0 comes up only when Rnd() is
                    ' below 0.125.
                    cmboSongs.SelectedIndex = CInt((cmboSongs.Items.Count - 1) * Rnd())
                Else

                    ' Repeat-all moves to the next item and wraps from the last to 0. The
                    ' selection change then starts the song.
                    If cmboSongs.SelectedIndex < (cmboSongs.Items.Count - 1) Then
                        cmboSongs.SelectedIndex += 1
                    Else
                        cmboSongs.SelectedIndex = 0
                    End If
                End If
            End If
        End If


    End Sub
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Dispose()


    End Sub
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub lblSongTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Me.Text = Me.SongTitle

    End Sub
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

        On Error Resume Next

        If e.Button = MouseButtons.Left Then
            If _MouseDown Then
                Cursor = Cursors.SizeAll
                ' A delta from the previous mouse position. _StartXY is reset afterwards, so each
                ' move adds only its own step. Going from (100,100) to (105,98) moves the form by
                ' +5, -2.
                Dim mdX As Integer = MousePosition.X - _StartXY.X
                Dim mdY As Integer = MousePosition.Y - _StartXY.Y

                Left += mdX
                Top += mdY

                _StartXY = MousePosition
            End If
        End If
    End Sub
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp

        On Error Resume Next

        _MouseDown = False
        Cursor = Cursors.Default

    End Sub
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Store the background in a bitmap so we can draw on top
            Dim bmp As New Bitmap(ClientSize.Width, ClientSize.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)


            g.Clear(Color.White)

            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias


            Dim rec As Rectangle

            ' Uses the full window size, not the client size. Anything beyond the client-sized
            ' bitmap is clipped.
            rec = New Rectangle(0, 0, Width, Height)


            ' The wallpaper option tiles imgCross across the background before the gradient goes
            ' on top.
            If MenuItem15.Checked Then
                If Not IsNothing(imgCross) Then
                    Dim ia As New System.Drawing.Imaging.ImageAttributes()

                    Dim tex As New System.Drawing.TextureBrush(imgCross)
                    g.FillRectangle(tex, rec)
                    tex.Dispose()
                    ia.Dispose()
                End If
            End If

            ' Both colours get alpha 100, so the white or the wallpaper shows through the
            ' 45-degree gradient.
            Dim br As New Drawing2D.LinearGradientBrush(rec, Color.FromArgb(100, firstColor), _
                Color.FromArgb(100, secondColor), 45)

            g.FillRectangle(br, rec)
            br.Dispose()




            Dim colorLevel As Integer = 40

            ' Semi-transparent grey lines every 4 pixels. Each line is lighter by 2: 40, 42, up to
            ' 252. The next step gives 254, and the level then stays at 254 because it is no
            ' longer below 253.
            For i As Integer = 0 To (Me.Height - 1) Step 4
                Dim linePen As New Pen(Color.FromArgb(65, colorLevel, colorLevel, colorLevel))
                g.DrawLine(linePen, 0, i, Width, i)
                linePen.Dispose()
                If colorLevel < 253 Then
                    colorLevel += 2
                End If
            Next

            e.Graphics.DrawImageUnscaled(bmp, 0, 0)
            g.Dispose()
            bmp.Dispose()

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        On Error Resume Next

        If e.Button = MouseButtons.Left Then
            _StartXY = MousePosition

            _MouseDown = True


        End If

    End Sub
    Sub StartSong()

        On Error Resume Next

        ' Wraps SongIndex: past the end becomes 0, and below zero becomes the last song.
        If SongIndex > Songs.Length - 1 Then SongIndex = 0 'loop
        If SongIndex < 0 Then SongIndex = Songs.Length - 1 'loop

        SongStopped = False

        ' The title comes from the path. "<StartupPath>\Songs\Amazing_Grace.mid" becomes "Amazing
        ' Grace". Only the three listed extension casings are removed.
        SongTitle = Songs(SongIndex)
        SongTitle = SongTitle.Replace(Application.StartupPath & "\Songs\", "")
        SongTitle = SongTitle.Replace("_", " ")
        SongTitle = SongTitle.Replace(".mid", "")
        SongTitle = SongTitle.Replace(".MID", "")
        SongTitle = SongTitle.Replace(".Mid", "")
        ' The current song is stopped before the new file is loaded and played at the current
        ' volume.
        MidiPlayer.StopSong()
        MidiPlayer.LoadSong(Songs(SongIndex))
        MidiPlayer.PlaySong(SoundVol)

        ' The window is repainted only while the combo box is hidden, that is while lblTitle shows
        ' the title.
        If Not cmboSongs.Visible Then
            Invalidate()
        End If

    End Sub
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        cmboSongs.Visible = Not cmboSongs.Visible

    End Sub
    Private Sub cmboSongs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked

        On Error Resume Next

        ' Restarts the song at the current SongIndex.
        StartSong()

    End Sub
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        On Error Resume Next
        MidiPlayer.StopSong()
        ' Keeps the timer from treating the stop as a song end.
        SongStopped = True
    End Sub
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked

        ' Steps of 1000 take 6 clicks from the middle to either end.
        ChangeVolume(SoundVol + 1000)

    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        ChangeVolume(SoundVol - 1000)

    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        If Shuffle Then

            ' Jumps forward 0 to 20 places. If that passes the end, the offset, wrapped to the list's
            ' length, becomes the index: with 50 songs at index 45, a jump of 12 lands on 12; with 3
            ' songs, on 0.
            Dim newindex As Integer = 20 * Rnd()
            If cmboSongs.SelectedIndex + newindex > cmboSongs.Items.Count - 1 Then

                ' The wrapped offset becomes the new index.
                cmboSongs.SelectedIndex = newindex Mod cmboSongs.Items.Count
            Else
                cmboSongs.SelectedIndex += newindex
            End If

        Else
            ' Without shuffle, next steps by one and wraps from the last item to 0.
            If cmboSongs.SelectedIndex < (cmboSongs.Items.Count - 1) Then
                cmboSongs.SelectedIndex += 1
            Else
                cmboSongs.SelectedIndex = 0
            End If

        End If


    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        If Shuffle Then

            ' Jumps back 0 to 20 places, counting from the end, wrapped to the list's length, when
            ' it would go below zero: with 50 songs at index 3, a jump of 7 lands on 42; with 3
            ' songs, a jump of 12 lands on 2.
            Dim newindex As Integer = 20 * Rnd()
            If (cmboSongs.SelectedIndex - newindex) < 0 Then

                ' Mod binds tighter than subtraction, so this is Count - 1 - (newindex Mod Count).
                cmboSongs.SelectedIndex = cmboSongs.Items.Count - 1 - newindex Mod cmboSongs.Items.Count
            Else
                cmboSongs.SelectedIndex -= newindex
            End If

        Else
            ' Without shuffle, previous steps back by one and wraps from 0 to the last item.
            If cmboSongs.SelectedIndex > 0 Then
                cmboSongs.SelectedIndex -= 1
            Else
                cmboSongs.SelectedIndex = cmboSongs.Items.Count - 1
            End If

        End If

    End Sub
    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click

    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        MenuItem8.Checked = Not MenuItem8.Checked
        ' Syncs the combo box to the playing song before showing it in place of the title label.
        If MenuItem8.Checked Then
            cmboSongs.SelectedIndex = SongIndex
            cmboSongs.Visible = True
            lblTitle.Visible = False
        Else
            cmboSongs.Visible = False
            lblTitle.Visible = True
        End If

    End Sub
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        ' Shuffle, Repeat and RepeatAll are exclusive. Each handler checks its own item and
        ' unchecks the other two.
        MenuItem13.Checked = True
        MenuItem12.Checked = False
        MenuItem11.Checked = False

        Shuffle = MenuItem13.Checked
        Repeat = False
        RepeatAll = False

    End Sub
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        MenuItem12.Checked = True
        MenuItem13.Checked = False
        MenuItem11.Checked = False

        Repeat = MenuItem12.Checked
        RepeatAll = False
        Shuffle = False

    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        MenuItem11.Checked = True
        MenuItem12.Checked = False
        MenuItem13.Checked = False

        RepeatAll = MenuItem11.Checked
        Repeat = False
        Shuffle = False

    End Sub
    Private Sub lblTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.DoubleClick

        ' Does the same as checking MenuItem8: shows the combo box on the playing song and hides
        ' the label.
        cmboSongs.SelectedIndex = SongIndex
        cmboSongs.Visible = True
        lblTitle.Visible = False
        MenuItem8.Checked = True

    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        End
    End Sub
    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Dim frm As New frmTheme()
        ' Preselects the current colours by name. FindStringExact returns -1 when the name is not
        ' in the list, which leaves no selection.
        frm.cmboFirstColor.SelectedIndex = frm.cmboFirstColor.FindStringExact(firstColor.Name)
        frm.cmboSecondColor.SelectedIndex = frm.cmboSecondColor.FindStringExact(secondColor.Name)
        If frm.ShowDialog() = DialogResult.OK Then
            ' The colours are rebuilt from the selected item text. The background is repainted and
            ' the options saved only when the dialog returns OK.
            firstColor = Color.FromName(frm.cmboFirstColor.GetItemText(frm.cmboFirstColor.SelectedItem))
            secondColor = Color.FromName(frm.cmboSecondColor.GetItemText(frm.cmboSecondColor.SelectedItem))
            Invalidate()

            UpdateOptions()
        End If
    End Sub
    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        MenuItem5.Checked = Not MenuItem5.Checked
        ' TopMost follows the menu check and is saved at once.
        Me.TopMost = MenuItem5.Checked
        UpdateOptions()
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        MenuItem6.Checked = Not MenuItem6.Checked
        If MenuItem6.Checked Then
            ' The same 0.75 opacity that LoadOptions applies for the saved transparent option.
            Me.Opacity = 0.75

        Else
            Me.Opacity = 1

        End If
        UpdateOptions()


    End Sub
    Private Sub cmboSongs_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboSongs.SelectedIndexChanged

        ' SongIndex follows the combo box only here. Every selection change, by user or code,
        ' starts the selected song.
        SongIndex = cmboSongs.SelectedIndex
        StartSong()

    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click

        Dim frm As New frmAbout()
        frm.ShowDialog()
    End Sub
    Sub LoadOptions()
        Try

            ' Defaults are set first. Values from config.bin overwrite only those read before any
            ' failure.
            MenuItem5.Checked = False 'topmost
            MenuItem15.Checked = True 'draw wallpaper
            MenuItem6.Checked = False 'transparent

            firstColor = Color.CornflowerBlue
            secondColor = Color.AliceBlue

            If IO.File.Exists(Application.StartupPath & "\config.bin") Then

                ' Create an instance of StreamReader to read from a file.
                Dim sr As StreamReader = New StreamReader(Application.StartupPath & "\config.bin")
                ' The BinaryReader reads the stream under the StreamReader. Closing the reader
                ' closes that stream.
                Dim br As BinaryReader = New BinaryReader(sr.BaseStream)

                ' Fields must be read in the order UpdateOptions writes them: first colour name,
                ' topmost, wallpaper, transparent, second colour. The defaults set above stay if
                ' the file is missing, and any value read before an exception is kept and applied.
                Try
                    firstColor = Color.FromName(br.ReadString())
                    MenuItem5.Checked = br.ReadBoolean() 'topmost
                    MenuItem15.Checked = br.ReadBoolean() 'draw wallpaper
                    MenuItem6.Checked = br.ReadBoolean() 'transparent
                    secondColor = Color.FromName(br.ReadString())
                Catch ex As Exception
                End Try

                br.Close()
            End If


            ' The loaded or default values are applied to the window only after reading ends.
            Me.TopMost = MenuItem5.Checked

            If MenuItem6.Checked Then
                Me.Opacity = 0.75
            Else
                Me.Opacity = 1
            End If

            Invalidate()

        Catch ex As Exception
        End Try
    End Sub
    Sub UpdateOptions()

        Try
            ' Create an instance of StreamWriter to create file if not there
            Dim sw As StreamWriter = New StreamWriter(Application.StartupPath & "\config.bin")
            ' BinaryWriter writes each string with a length prefix and each Boolean as one byte,
            ' matching ReadString and ReadBoolean in LoadOptions.
            Dim bw As BinaryWriter = New BinaryWriter(sw.BaseStream)

            bw.Write(firstColor.Name)
            bw.Write(MenuItem5.Checked) 'topmost
            bw.Write(MenuItem15.Checked) 'draw wallpaper
            bw.Write(MenuItem6.Checked) 'transparent
            bw.Write(secondColor.Name)

            ' Closing flushes the writer and closes the file.
            bw.Close()

        Catch ex As Exception
        End Try

    End Sub
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click


        ' The wallpaper setting is saved before the repaint that shows it.
        MenuItem15.Checked = Not MenuItem15.Checked
        UpdateOptions()
        Me.Invalidate()
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click

        Dim foundIndex As Integer
        Dim searchTerm As String
        searchTerm = InputBox("Type in a song title:", , "Amazing Grace")

        ' FindString matches the start of an item's text, ignoring case, and returns -1 when no
        ' item matches.
        foundIndex = cmboSongs.FindString(searchTerm)

        If foundIndex >= 0 Then
            ' move to found item
            cmboSongs.SelectedIndex = foundIndex
        Else
            ' File names use underscores where titles show spaces, so "Amazing Grace" is tried
            ' again as "Amazing_Grace".
            searchTerm = searchTerm.Replace(" ", "_")

            foundIndex = cmboSongs.FindString(searchTerm)

            If foundIndex >= 0 Then
                cmboSongs.SelectedIndex = foundIndex
            Else
                MsgBox("Not found.")
            End If

        End If


    End Sub

End Class
