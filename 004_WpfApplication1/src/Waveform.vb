''' <summary>
''' Holds the WAV format-chunk fields, plus module-wide shared state: one format record, a size, and
''' 16-bit samples.
''' </summary>
Public Structure Wav_FMT
    Public AudioFormat As Short
    Public NumbChannels As Short
    Public SampleRate As Integer
    Public ByteRate As Integer
    Public BlockAlign As Short
    Public BitsPerSample As Short

End Structure
Module Waveform
    Public MyWav_FMT As Wav_FMT
    Public WavSize As Integer
    Public wav16() As Short
End Module
