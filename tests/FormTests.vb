' Drives Form1 as a user would: Load by showing it, buttons through their Click events.
' The form is hidden before a click, since Mono repaints a shown progress bar on every frame.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random temp folder, which becomes the current directory for
    ''' the test and is deleted with all its contents in Dispose.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly startDir As String = Directory.GetCurrentDirectory()

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Form1 counts and mixes the WAVs of the current directory, so the source files written
        ' into folder are the ones it sees.
        Directory.SetCurrentDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(startDir)
        Directory.Delete(folder, True)
    End Sub

    ' A 44.1 kHz 16-bit stereo WAV whose every sample is value.
    Private Sub WriteWav(name As String, seconds As Double, value As Short)
        ' Each frame holds one 16-bit sample per channel, or 4 bytes; 1.5 s gives 66150 frames and
        ' 264600 data bytes.
        Dim frames As Integer = CInt(44100 * seconds)
        Using w As New BinaryWriter(File.Create(Path.Combine(folder, name)))
            ' The RIFF size is everything after its own 8 bytes, so 36 header bytes plus the data,
            ' giving a 44-byte header in all.
            w.Write("RIFF".ToCharArray()) : w.Write(36 + frames * 4) : w.Write("WAVEfmt ".ToCharArray())
            ' The fmt chunk is 16 bytes: PCM format 1, 2 channels, 44100 Hz and a byte rate of
            ' 44100 × 4 = 176400.
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(2)) : w.Write(44100) : w.Write(176400)
            w.Write(CShort(4)) : w.Write(CShort(16)) : w.Write("data".ToCharArray()) : w.Write(frames * 4)
            ' Stereo needs two samples per frame, both set to value.
            For i As Integer = 1 To frames * 2
                w.Write(value)
            Next
        End Using
    End Sub

    Private Function ShownForm() As Form1
        Dim f As New Form1()
        ' Showing the form raises Load, which does the WAV count that the tests read.
        f.Show()
        f.Hide()
        Return f
    End Function

    Private Shared Sub Click(f As Form1, button As String)
        ' OnClick is not public, so it is called by reflection to raise the button's Click
        ' handlers; the button is found by its control name.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(f.Controls(button), {EventArgs.Empty})
    End Sub

    Private Function Go(f As Form1, minutes As String, max As String, min As String) As String()
        ' Only files that did not exist before the click are returned, so an empty result means Go
        ' wrote nothing.
        Dim before = Directory.GetFiles(folder, "*.wav")
        f.Controls("TextBox1").Text = minutes : f.Controls("TextBox2").Text = max : f.Controls("TextBox3").Text = min
        Click(f, "Button1")
        Return Directory.GetFiles(folder, "*.wav").Except(before).ToArray()
    End Function

    <Fact>
    Public Sub StartCountsTheWavsInTheCurrentFolder()
        Using f = ShownForm()
            Assert.Contains("There are 0 .Wavs here!", f.Controls("Label8").Text)
            Assert.Equal(Color.Red, f.Controls("Label8").ForeColor)
        End Using
        ' A new form is needed after the files are written because the count is taken only on
        ' Load.
        WriteWav("a.wav", 0.1, 0) : WriteWav("b.wav", 0.1, 0)
        Using f = ShownForm()
            Assert.Contains("There are 2 .Wavs here!", f.Controls("Label8").Text)
            Assert.Equal(Color.Gray, f.Controls("Label8").ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenOutputFolderReceivesTheMix()
        WriteWav("a.wav", 1.5, 1000) : WriteWav("b.wav", 1.5, 3000)
        Using f = ShownForm()
            Dim out = Directory.CreateDirectory(Path.Combine(folder, "out")).FullName
            Directory.SetCurrentDirectory(out)
            ' Button2 opens a modal dialog that would block the click; this timer closes every
            ' open form other than f after 500 ms.
            Dim closer As New Timer() With {.Interval = 500}
            AddHandler closer.Tick, Sub()
                                        closer.Stop()
                                        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot f).ToList()
                                            dialog.Close()
                                        Next
                                    End Sub
            closer.Start()
            Click(f, "Button2")
            Assert.Contains(Path.GetFileName(out), f.Controls("Label9").Text)
            Go(f, "1", "1.00", "1.00")
            ' The mix lands in the chosen folder rather than in the folder holding the sources.
            Assert.Single(Directory.GetFiles(out, "*.wav"))
        End Using
    End Sub

    <Fact>
    Public Sub GoWritesAWavOfTheAskedLength()
        WriteWav("a.wav", 3, 1000) : WriteWav("b.wav", 2.5, 3000)
        Using f = ShownForm()
            Dim made = Go(f, "1", "2.00", "1.00")
            Assert.EndsWith("_0.wav", Assert.Single(made))
            Using r As New BinaryReader(File.OpenRead(made(0)))
                ' The data size is 10584000 = 60 s × 176400 bytes per second, so a length of "1"
                ' means one minute; the RIFF size adds 36.
                Assert.Equal("RIFF", r.ReadChars(4)) : Assert.Equal(10584036, r.ReadInt32()) : Assert.Equal("WAVEfmt ", r.ReadChars(8))
                Assert.Equal(16, r.ReadInt32()) : Assert.Equal(1S, r.ReadInt16()) : Assert.Equal(2S, r.ReadInt16())
                Assert.Equal(44100, r.ReadInt32()) : Assert.Equal(176400, r.ReadInt32()) : Assert.Equal(4S, r.ReadInt16())
                Assert.Equal(16S, r.ReadInt16()) : Assert.Equal("data", r.ReadChars(4)) : Assert.Equal(10584000, r.ReadInt32())
                ' The file may carry up to 2 bytes past the declared data.
                Assert.InRange(r.BaseStream.Length, 44 + 10584000, 44 + 10584002)
            End Using
            Assert.EndsWith("---DONE---", f.Controls("Label9").Text)
            ' A second run in the same session is numbered _1 instead of overwriting _0.
            Assert.EndsWith("_1.wav", Assert.Single(Go(f, "1", "2.00", "1.00")))
        End Using
    End Sub

    <Fact>
    Public Sub GoRefusesWrongFieldsAndAnEmptyFolder()
        Using f = ShownForm()
            Assert.Empty(Go(f, "1", "2.00", "1.00"))
        End Using
        WriteWav("a.wav", 1.5, 1000)
        Using f = ShownForm()
            ' A length of 0 falls outside the allowed 1 to 377 range.
            Assert.Empty(Go(f, "0", "2.00", "1.00"))
            Assert.Equal("Invalid Length .. should be between 1 - 377!", f.Controls("Label11").Text)
            ' A maximum chunk below the minimum is refused.
            Assert.Empty(Go(f, "1", "1.00", "2.00"))
            Assert.Equal("Maximum Wave chunk is smaller than", f.Controls("Label12").Text)
            Assert.Equal("Minimum Wave Chunk Size!", f.Controls("Label13").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SmoothJoinsRampBetweenChunks()
        WriteWav("a.wav", 1.5, 1000) : WriteWav("b.wav", 1.5, 3000)
        Using f = ShownForm()
            For Each smooth In {False, True}
                CType(f.Controls("CheckBox1"), CheckBox).Checked = smooth
                Dim made = Go(f, "1", "1.00", "1.00")(0)
                Dim bytes = File.ReadAllBytes(made)
                File.Delete(made)
                Dim ramped As Boolean = False, run As Integer = 0
                ' Reads interleaved 16-bit samples after the 44-byte header.
                For i As Integer = 44 To bytes.Length - 2 Step 2
                    Dim sample = BitConverter.ToInt16(bytes, i)
                    ' Unsmoothed, each run of one source's value is made of whole 1.00 s chunks.
                    If i > 44 AndAlso sample <> BitConverter.ToInt16(bytes, i - 2) Then
                        ' 88200 samples is 1.00 s: 44100 frames × 2 channels.
                        Assert.True(smooth Or run Mod 88200 = 0, "chunk of " & run & " samples") : run = 0
                    End If
                    run += 1
                    ' Values other than the two sources may appear only when smoothing, and a ramp
                    ' needs at least one strictly between 1000 and 3000.
                    If sample <> 1000 And sample <> 3000 Then
                        Assert.True(smooth, "unsmoothed sample " & sample)
                        ramped = ramped Or (sample > 1000 And sample < 3000)
                    End If
                Next
                Assert.Equal(smooth, ramped)
            Next
        End Using
    End Sub
End Class
