' Stand-in for the Un4seen BASS audio library (the sample data of a mixer, which the Internet
' broadcaster encodes), written for this project.
Imports System
Imports System.Linq

Namespace Un4seen.Bass

    Friend Module MixerData
        ''' <summary>length bytes (16-bit) of what a mixer plays now: each running source from its position, times its
        ''' volume and gains, summed, times the mixer's volume and gains; silence when nothing plays. The caller holds Lk.</summary>
        Friend Function MixerGetData(m As Chan, buffer As Byte(), length As Integer) As Integer
            Dim n = Math.Min(length, buffer.Length) \ m.Block
            Dim mix(n * m.Chans - 1) As Single
            Dim t = Now()
            For Each s In Channels().Where(Function(x) x.Mixer Is m AndAlso x.Running)
                Dim got = ReadFrames(s, CLng(Math.Floor(s.Pos)), n), vol = s.VolAt(t) * GainOf(s)
                For i = 0 To got * m.Chans - 1
                    mix(i) += s.Buf((i \ m.Chans) * s.Chans + Math.Min(i Mod m.Chans, s.Chans - 1)) * vol
                Next
            Next
            Dim mv = m.VolAt(t) * GainOf(m)
            For i = 0 To mix.Length - 1
                Dim v = CInt(Math.Max(-32768, Math.Min(32767, Math.Round(mix(i) * mv * 32768))))
                buffer(2 * i) = CByte(v And &HFF) : buffer(2 * i + 1) = CByte((v >> 8) And &HFF)
            Next
            Return n * m.Block
        End Function
    End Module

End Namespace
