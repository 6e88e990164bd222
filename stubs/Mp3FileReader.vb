' Stands in for NAudio.Wave.Mp3FileReader (NAudio's MP3 file reader, which no served NAudio package has).
' The MP3 data is decoded by NLayer's MpegFile; the stream gives IEEE float samples, which WaveChannel32 takes.
' A seek starts a new MpegFile over the same data: NLayer 1.14.0 can fail seeking a reader that has already read.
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
                mpeg.Position = value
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
