' Stands in for NAudio.Wave.Mp3FileReader (NAudio's MP3 file reader, which no served NAudio package has).
' The MP3 data is decoded by NLayer's MpegFile; the stream gives IEEE float samples, which WaveChannel32 takes.
' A seek starts a new MpegFile over the same data and decodes up to the position (NLayer 1.14.0's own seek
' fails past the first frames).
' NLayer 1.14.0 gives only half the samples of an MPEG-2 (22.05 kHz) file, so the song fixtures and src/na.dat
' (a 2 s 220 Hz tone, made as the fixtures are) are MPEG-1.
Imports System.IO
Imports NLayer

Namespace Global.NAudio.Wave

    Public Class Mp3FileReader
        Inherits WaveStream

        Private ReadOnly inputStream As Stream
        Private mpeg As MpegFile
        Private ReadOnly format As WaveFormat
        Private ReadOnly totalLength As Long

        Public Sub New(inputStream As Stream)
            Me.inputStream = inputStream
            mpeg = New MpegFile(inputStream)
            format = WaveFormat.CreateIeeeFloatWaveFormat(mpeg.SampleRate, mpeg.Channels)
            totalLength = mpeg.Length
        End Sub

        Public Overrides ReadOnly Property WaveFormat As WaveFormat
            Get
                Return format
            End Get
        End Property

        ''' <summary>Bytes of decoded float samples.</summary>
        Public Overrides ReadOnly Property Length As Long
            Get
                Return totalLength
            End Get
        End Property

        Public Overrides Property Position As Long
            Get
                Return mpeg.Position
            End Get
            Set(value As Long)
                mpeg.Dispose()
                mpeg = New MpegFile(inputStream)
                ' Its own seek gives nothing past the frames NLayer 1.14.0 has read ahead, so the samples
                ' before the position are decoded and dropped.
                Dim skip(65535) As Byte
                Do While mpeg.Position < value
                    If mpeg.ReadSamples(skip, 0, CInt(Math.Min(skip.Length, value - mpeg.Position))) = 0 Then Exit Do
                Loop
            End Set
        End Property

        Public Overrides Function Read(buffer() As Byte, offset As Integer, count As Integer) As Integer
            Return mpeg.ReadSamples(buffer, offset, count)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mpeg.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
