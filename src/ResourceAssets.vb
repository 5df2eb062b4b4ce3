Imports System.IO

''' <summary>
''' The program's pictures and sounds. Its own art is not part of its source: every picture is a
''' blank placeholder and every sound a tenth of a second of silence.
''' </summary>
Module ResourceAssets
    ''' <summary>
    ''' Each call makes a new 16 by 16 bitmap, so no two callers share one image object and each may
    ''' dispose its own.
    ''' </summary>
    Private Function Blank() As Image
        Return New Bitmap(16, 16)
    End Function

    ''' <summary>
    ''' A PCM WAV file: 8000 samples a second, 16-bit mono, 800 samples of silence.
    ''' </summary>
    Private Function Silence() As Stream
        Dim wave As New MemoryStream
        Dim writer As New BinaryWriter(wave)
        ' BinaryWriter's default encoding writes these ASCII letters one byte each and writes
        ' integers little-endian, as WAV needs; the RIFF size counts what follows it: 4 for WAVE,
        ' 24 for the fmt chunk, 8 for the data header, then 1600 data bytes.
        writer.Write("RIFF".ToCharArray) : writer.Write(36 + 1600)
        ' The WAVE tag and the fmt tag go out together, and 16 is the length of the PCM fmt body
        ' that follows.
        writer.Write("WAVEfmt ".ToCharArray) : writer.Write(16)
        ' Format 1 is PCM, then 1 channel, 8000 samples a second, 16000 bytes a second (8000 × 2),
        ' a 2-byte block per sample and 16 bits a sample.
        writer.Write(CShort(1)) : writer.Write(CShort(1)) : writer.Write(8000) : writer.Write(16000) : writer.Write(CShort(2)) : writer.Write(CShort(16))
        ' The 1600 zero bytes are 800 two-byte samples, and a zero sample is silence in signed
        ' 16-bit PCM.
        writer.Write("data".ToCharArray) : writer.Write(1600) : writer.Write(New Byte(1599) {})
        ' Rewinds so a reader starts at RIFF; left at the end, the stream would read as empty.
        wave.Position = 0
        Return wave
    End Function

    ''' <summary>
    ''' Every image accessor from here on returns its own fresh Blank() result.
    ''' </summary>
    Public Function FormBackground() As Image
        Return Blank()
    End Function

    Public Function FormBackgroundAlt() As Image
        Return Blank()
    End Function

    Public Function SkinBackground() As Image
        Return Blank()
    End Function

    Public Function ImageA0f() As Image
        Return Blank()
    End Function

    Public Function ImageA0f5() As Image
        Return Blank()
    End Function

    Public Function ImageA57() As Image
        Return Blank()
    End Function

    Public Function BlueButtonBackground() As Image
        Return Blank()
    End Function

    Public Function HelpIcon() As Image
        Return Blank()
    End Function

    Public Function PhoneIcon() As Image
        Return Blank()
    End Function

    Public Function AndroidImage16() As Image
        Return Blank()
    End Function

    Public Function LauncherIcon() As Image
        Return Blank()
    End Function

    Public Function QqIcon() As Image
        Return Blank()
    End Function

    Public Function QqScreenshot() As Image
        Return Blank()
    End Function

    Public Function LockImage() As Image
        Return Blank()
    End Function

    Public Function InsertCategoriesIcon() As Image
        Return Blank()
    End Function

    Public Function DownArrowImage() As Image
        Return Blank()
    End Function

    Public Function StartingImage() As Image
        Return Blank()
    End Function

    Public Function CameraOffImage() As Image
        Return Blank()
    End Function

    Public Function ProgramStartImage() As Image
        Return Blank()
    End Function

    Public Function UpdatingIcon() As Image
        Return Blank()
    End Function

    Public Function ColumnsDialogImage() As Image
        Return Blank()
    End Function

    Public Function RemoveTableIcon() As Image
        Return Blank()
    End Function

    Public Function CopyImage() As Image
        Return Blank()
    End Function

    Public Function SearchImage() As Image
        Return Blank()
    End Function

    Public Function FileCheckerIcon() As Image
        Return Blank()
    End Function

    Public Function TableCellAlignCenterImage() As Image
        Return Blank()
    End Function

    Public Function BoldIcon() As Image
        Return Blank()
    End Function

    Public Function DeleteTableIcon() As Image
        Return Blank()
    End Function

    Public Function ControlActiveXImage() As Image
        Return Blank()
    End Function

    Public Function Red() As Image
        Return Blank()
    End Function

    Public Function Green() As Image
        Return Blank()
    End Function

    Public Function Rotate() As Image
        Return Blank()
    End Function

    ''' <summary>
    ''' Each sound accessor returns a new stream, so reading one to its end leaves the next call's
    ''' stream at its start.
    ''' </summary>
    Public Function 叮咚1() As Stream
        Return Silence()
    End Function

    Public Function 叮咚2() As Stream
        Return Silence()
    End Function

    Public Function 叮咚3() As Stream
        Return Silence()
    End Function

    Public Function 叮咚4() As Stream
        Return Silence()
    End Function

    Public Function 叮咚5() As Stream
        Return Silence()
    End Function
End Module
