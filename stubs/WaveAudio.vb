' Stand-in for OpenNETCF.Media.WaveAudio, the recorder of the handheld's microphone, a device that
' is not here. RecordFor starts; Stop writes a silent PCM WAV file, mono, 16-bit, 11025 Hz, lasting
' the time between the two calls (at most the seconds asked for), and closes the stream.
Namespace OpenNETCF.Media.WaveAudio

    Public Enum SoundFormats
        Mono16bit11kHz
    End Enum

    Public Class Recorder
        Private Const SampleRate As Integer = 11025
        Private Const BlockAlign As Short = 2
        Private output As IO.Stream
        Private started As Date
        Private maxSeconds As Integer

        Public Sub RecordFor(ByVal stream As IO.Stream, ByVal seconds As Integer, ByVal format As SoundFormats)
            output = stream
            maxSeconds = seconds
            started = Now
        End Sub

        Public Sub [Stop]()
            Dim seconds As Double = Math.Min((Now - started).TotalSeconds, maxSeconds)
            Dim dataSize As Integer = CInt(seconds * SampleRate) * BlockAlign
            Dim w As New IO.BinaryWriter(output)
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            w.Write(36 + dataSize)
            w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16)
            w.Write(CShort(1)) ' PCM
            w.Write(CShort(1)) ' mono
            w.Write(SampleRate)
            w.Write(SampleRate * BlockAlign)
            w.Write(BlockAlign)
            w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data"))
            w.Write(dataSize)
            w.Write(New Byte(dataSize - 1) {})
            w.Close()
        End Sub
    End Class

End Namespace
