''' <summary>
''' Builds one stereo, 16-bit, 44100 Hz WAV file of a chosen length by splicing pieces of random
''' length, read from random positions in .wav files picked at random from the program's current
''' directory. Load scans that directory into wavs and fc and makes it the default output folder df;
''' Button2 lets the user choose another output folder through getdir. Button1 checks the three text
''' boxes and writes the 44-byte header. It then keeps opening source files until ondisk reaches the
''' byte total outby. When CheckBox1 is ticked, each new piece starts with a 100-frame ramp from the
''' last written frame.
''' </summary>
Public Class Form1
    Dim df As String
    Dim cnt As Integer
    Dim wavs() As String
    Dim fc As Integer
    ''' <summary>
    ''' The tick count is reduced modulo Int32.MaxValue so it fits the Integer seed that Random's
    ''' constructor takes.
    ''' </summary>
    Private objRandom As New Random((System.DateTime.Now.Ticks Mod System.Int32.MaxValue))

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The trailing backslash lets df be joined straight to a bare file name when the output
        ' path is built.
        Dim folder As String = My.Computer.FileSystem.CurrentDirectory & "\"
        wavs = System.IO.Directory.GetFiles(folder, "*.wav")
        fc = wavs.Length
        If fc > 0 Then
            Label8.ForeColor = Color.Gray
        Else
            Label8.ForeColor = Color.Red
        End If
        ' Left 10 and Right 30 show both ends of a long path in the label's limited width.
        Label8.Text = "Source Folder -> " & Microsoft.VisualBasic.Left(folder, 10) & "...." & Microsoft.VisualBasic.Right(folder, 30) & "    ... There are " & fc & " .Wavs here!"
        Label9.Text = "Output Folder -> " & Microsoft.VisualBasic.Left(folder, 10) & "...." & Microsoft.VisualBasic.Right(folder, 30)
        df = folder
        wavs = System.IO.Directory.GetFiles(folder, "*.wav")
        fc = wavs.Length
    End Sub


    ''' <summary>
    ''' SelectedPath is preset to the current directory and the dialog result is not checked, so
    ''' cancelling sets df to that directory; the backslash is appended so later joins need no
    ''' separator.
    ''' </summary>
    Public Sub getdir()
        Me.FolderBrowserDialog1.SelectedPath = System.IO.Directory.GetCurrentDirectory()
        Me.FolderBrowserDialog1.Description = "Set Target Dir"
        Me.FolderBrowserDialog1.ShowDialog()
        df = FolderBrowserDialog1.SelectedPath

        df = df & "\"
        Label9.Text = "Output Folder -> " & Microsoft.VisualBasic.Left(df, 10) & "...." & Microsoft.VisualBasic.Right(df, 30)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        getdir()
        ' Refresh repaints the form at once, so the new output folder shows in Label9.
        Me.Refresh()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        If fc = 0 Then Exit Sub
        Label11.Text = "" : Label12.Text = "" : Label13.Text = ""

        ' Val reads only a leading number, so empty or non-numeric text gives 0 and fails the
        ' range checks below; a fractional minute count is rounded when stored in the Int64.
        Dim outby As Int64, OutMinutes As Int64 = Val(TextBox1.Text)

        Dim MaxLen As Single = Val(TextBox2.Text), MaxLen64 As Int64
        ' Lengths are kept in hundredths of a second: an entry of 2.5 becomes 250.
        MaxLen64 = MaxLen * 100

        Dim MinLen As Single = Val(TextBox3.Text), MinLen64 As Int64
        MinLen64 = MinLen * 100


        If OutMinutes < 1 Or OutMinutes > 377 Then
            Label11.Text = "Invalid Length .. should be between 1 - 377!" : TextBox1.Focus() : Exit Sub
        End If

        If MaxLen64 < 1 Or MaxLen64 > 600000 Then
            Label12.Text = "Invalid Length .. should be between 0.01 - 60.00!" : TextBox2.Focus() : Exit Sub
        End If

        If MinLen64 < 1 Or MinLen64 > 600000 Then
            Label13.Text = "Invalid Length .. should be between 0.01 - 60.00!" : TextBox3.Focus() : Exit Sub
        End If


        If MinLen64 > MaxLen64 Then
            Label12.Text = "Maximum Wave chunk is smaller than"
            Label13.Text = "Minimum Wave Chunk Size!"
            TextBox2.Focus() : Exit Sub
        End If


        ' Two minutes gives 21,168,000 bytes, which is 5,292,000 samples or 2,646,000 frames.
        outby = OutMinutes * 10584000 ' 44100 * 60 * 4
        ' The bar steps once per 16-bit sample, so its Maximum counts samples.
        ProgressBar1.Maximum = outby / 2


        ' Converting Now to text depends on the culture's date format; spaces, slashes and colons
        ' are swapped for underscores so the text can be a file name, and cnt separates files made
        ' within the same second.
        Dim fn As String = Now
        fn = Replace(fn, " ", "_")
        fn = Replace(fn, "/", "_")
        fn = Replace(fn, ":", "_")
        fn = fn & "_" & cnt.ToString & ".wav"

        fn = df & fn

        cnt = cnt + 1
        Label9.Text = "Creating WAVE -> " & Microsoft.VisualBasic.Left(df, 10) & "...." & Microsoft.VisualBasic.Right(fn, 40)


        ' Wave format:
        ' Positions 1-4  "RIFF"
        Dim RiffChunk As Integer = 1179011410
        ' Position 5-9: length of PCM data+36 UINT32
        Dim LenPCMPlusX As UInteger = outby + 36
        ' Position 10-13 :"WAVE"
        Dim WaveString As Integer = 1163280727
        ' Position 14-17  "fmt " (with space)
        Dim FmtString As Integer = 544501094
        ' Position 18-21 : chunk size always 16 INT32
        Dim FmtSize As Integer = 16
        ' Position 22-23 : PCM =1 INT16, Position 24-25 : No of Channels = 2 INT16
        Dim AudioFormat As Integer = 1 + 2 * 2 ^ 16
        ' Position 26-29 : Sample Rate INT32
        Dim SampleRate As Integer = 44100
        ' Position 30-33 : Byte Rate INT32    ( SampleRate * NumChannels * BitsPerSample/8 )
        Dim ByteRate As Integer = SampleRate * 4
        ' Position 34-35 : Block Align = 4 INT16, Position 36-37 : Bits per sample = 16 INT16
        Dim BlockAlign As Integer = 4 + 16 * 2 ^ 16
        ' Position 38-41 : "data" characters
        Dim DataFX As Integer = 1635017060
        ' Postion 42-45 : data part also on UINT32 2 channels, 16 bit each = 4 bytes. 44100 per second
        Dim DataLen As UInteger = outby

        ' CreateNew throws if a file of that name already exists instead of overwriting it.
        Dim fs As New IO.FileStream(fn, IO.FileMode.CreateNew, IO.FileAccess.Write)
        Dim w As New IO.BinaryWriter(fs)
        ' BinaryWriter writes each Integer little-endian, so two packed 16-bit fields come out low
        ' half first: AudioFormat = 1 + 2 * 65536 is written as 1, then 2.
        w.Write(RiffChunk)
        w.Write(LenPCMPlusX)
        w.Write(WaveString)
        w.Write(FmtString)
        w.Write(FmtSize)
        w.Write(AudioFormat)
        w.Write(SampleRate)
        w.Write(ByteRate)
        w.Write(BlockAlign)
        w.Write(DataFX)
        w.Write(DataLen)

        '-- Prepare all the WAV files

        Dim ondisk As Int64 = 0, chunk As Long
        ' col and col2 hold the last written left and right samples, start at 0, and carry over
        ' between pieces so each ramp starts where the previous piece ended.
        Dim col As Int16
        Dim col2 As Int16

        ' The bound outby is never reached as a count; the loop ends through the ondisk checks.
        For chunk = 1 To outby Step 1


            Dim X As Integer, wav As String

            ' GetRandomNumber includes both ends, so 0 to fc - 1 covers every index of wavs.
            X = GetRandomNumber(0, fc - 1)
            wav = wavs(X)

            Label14.Text = "Using ...-> " & Microsoft.VisualBasic.Left(wav, 10) & "...." & Microsoft.VisualBasic.Right(wav, 40)

            Dim UseTransition As Boolean = True

            Dim lastl As Int16 = col
            Dim lastr As Int16 = col2

            Dim bl As Int64

            ' With a minimum of 0.50 and a maximum of 2.00 the piece length is drawn from 50 to
            ' 200 hundredths, both ends included.
            If MinLen64 = MaxLen64 Then bl = MinLen64 Else bl = GetRandomNumber(MinLen64, MaxLen64)

            ' The chunk value is in hundredths times 441, in frames: 1.00 gives 100 * 441 = 44100
            ' frames, one second.
            bl = bl * 441

            Dim fs2 As New IO.FileStream(wav, IO.FileMode.Open, IO.FileAccess.Read)
            Dim r As New IO.BinaryReader(fs2)
            Dim bc As Integer = r.BaseStream.Length
            ' bc / 2 counts 16-bit samples. The start is at least 40 samples in and 88200 samples
            ' before the end, then rounded down to a whole 4-byte frame as a byte offset. Shorter
            ' files are read from byte 0, header included.
            Dim wavesize As Integer = bc / 2
            Dim randstart As Integer = 0
            ' For a source of 1,764,044 bytes, wavesize is 882,022 and the draw runs from 40 to
            ' 793,822; a draw of 1001 becomes (1001 \ 2) * 4 = 2000 bytes.
            If wavesize - 88200 > 40 Then
                randstart = GetRandomNumber(40, wavesize - 88200)
                randstart = (randstart \ 2) * 4
                r.BaseStream.Seek(randstart, IO.SeekOrigin.Begin)
            End If
            ' Reaching the end of the source file ends this chunk silently and moves on to another
            ' file.
            Try
                ' Each pass reads one left and one right Int16, which is one 4-byte frame.
                For frame As Long = 1 To bl Step 1

                    col = r.ReadInt16
                    col2 = r.ReadInt16
                    ' UseTransition is reset to True for every piece and cleared after the ramp,
                    ' so the ramp runs at most once per piece, on its first frame; the box is
                    ' checked on each frame, so unticking it during a run takes effect at the next
                    ' piece.
                    If CheckBox1.Checked = False Then
                        UseTransition = False
                    End If
                    If UseTransition = True Then

                        Dim pl As Boolean = True
                        Dim pr As Boolean = True
                        Dim firstl As Int16 = col
                        Dim firstr As Int16 = col2
                        Dim jumpleft As Integer
                        Dim jumpright As Integer

                        ' The +32768 offsets cancel, so the step is the gap divided by 100: last
                        ' 1000 and first -3000 give 40, with pl False, so the ramp falls by 40 per
                        ' frame.
                        If lastl > firstl Then
                            pl = False
                            jumpleft = lastl + 32768 - (firstl + 32768)
                            jumpleft = jumpleft / 100
                            jumpleft = Math.Abs(jumpleft)
                        Else
                            jumpleft = firstl + 32768 - (lastl + 32768)
                            jumpleft = jumpleft / 100
                            jumpleft = Math.Abs(jumpleft)
                        End If
                        If lastr > firstr Then
                            pr = False
                            jumpright = lastr + 32768 - (firstr + 32768)
                            jumpright = jumpright / 100
                            jumpright = Math.Abs(jumpright)
                        Else
                            jumpright = firstr + 32768 - (lastr + 32768)
                            jumpright = jumpright / 100
                            jumpright = Math.Abs(jumpright)
                        End If
                        ' The ramp starts from the previous frame, and each of its 100 frames is
                        ' written before the frame that was read.
                        col = lastl
                        col2 = lastr
                        For y As Integer = 0 To 99
                            If pl = True Then
                                ' The sum is computed as an Integer, so the test works before
                                ' storing, and it pins the value to the Int16 range.
                                If col + jumpleft > 32767 Then col = 32767 Else col = col + jumpleft
                            Else
                                If col - jumpleft < -32768 Then col = -32768 Else col = col - jumpleft
                            End If
                            If pr = True Then
                                If col2 + jumpright > 32767 Then col2 = 32767 Else col2 = col2 + jumpright
                            Else
                                If col2 - jumpright < -32768 Then col2 = -32768 Else col2 = col2 - jumpright
                            End If
                            w.Write(col)
                            ondisk = ondisk + 2
                            ProgressBar1.Increment(1)
                            ' The size check follows every sample, so the output can stop partway
                            ' through a ramp.
                            If ondisk > outby Then GoTo WriteDone
                            w.Write(col2)
                            ondisk = ondisk + 2
                            ProgressBar1.Increment(1)
                            If ondisk > outby Then GoTo WriteDone

                        Next

                        UseTransition = False

                    End If

                    ' After a ramp, col and col2 hold the ramp's end values, which can differ
                    ' slightly from the frame read because the step was rounded.
                    w.Write(col)
                    ondisk = ondisk + 2
                    ProgressBar1.Increment(1)

                    If ondisk > outby Then GoTo WriteDone
                    w.Write(col2)
                    ondisk = ondisk + 2

                    ' DoEvents runs once per frame so the labels and progress bar repaint during
                    ' the long loop.
                    Application.DoEvents()

                    ProgressBar1.Increment(1)
                    If ondisk > outby Then GoTo WriteDone

                Next

            Catch ex As IO.EndOfStreamException

            Finally
                ' Closing the reader also closes fs2; this runs too when the output fills up mid-chunk.
                r.Close()
            End Try
            ' A source that ran out early leaves ondisk short, so another piece is started.
            If ondisk >= outby Then Exit For

        Next

' Reached either by GoTo from inside the loop or after it; closing w flushes and closes fs, and
' the header's length fields were already written from outby.
WriteDone:
        w.Close()
        Label9.Text = Label9.Text & "  ---DONE---"
        Label14.Text = ""
        ProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' InitializeComponent creates the labels, boxes and dialog that the handlers use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Random.Next excludes its upper bound, so High + 1 makes High itself a possible result.
    ''' </summary>
    Public Function GetRandomNumber(Optional ByVal Low As Integer = 1, Optional ByVal High As Integer = 100) As Integer
        Return objRandom.Next(Low, High + 1)
    End Function


End Class
