''' <summary>
''' Reads a RIFF WAVE file's header and walks its chunks, keeping the "fmt ", "data", "fact" and
''' "ALCH" chunks and collecting any others. From those chunks it derives the recording length in
''' seconds, plus a caller ID, caller name and timestamp from the ALCH chunk. SetCheckFile, also
''' called by the file-taking constructor, runs ReadByteInfo before SetAllInfo, because SetAllInfo
''' reads the chunks ReadByteInfo stores. The Get functions return cached fields when IsUptoDate is
''' set, and otherwise re-parse if a filename is known. Chunk opens the file afresh at a given
''' offset, reads one chunk and reports its padded span so the walk can step to the next one.
''' </summary>
Public Class AvayaWave
    Private Filename As String
    Public AvayaCID As String
    Public AvayaCIDName As String
    Public WaveLength As Single
    Public AvayaDateTime As DateTime
    ''' <summary>
    ''' Used to split the raw seconds count into whole days plus leftover seconds when building the
    ''' TimeSpan.
    ''' </summary>
    Private SecondsPerDay As Integer = 86400
    ''' <summary>
    ''' The ALCH timestamp counts seconds from this origin; the result is treated as UTC by
    ''' GetAvayaDateTimeInfo.
    ''' </summary>
    Private OriginDateTime As DateTime = #1/1/1901 12:00:00 AM#

    Private IsUptoDate As Boolean = False

    ''' <summary>
    ''' MainChunk takes the first four file bytes (the RIFF ID), WholeFileSize the size field after
    ''' them, and FileType the form type, which must read "WAVE".
    ''' </summary>
    Private MainChunk() As Byte = New Byte(3) {}
    Private WholeFileSize As Integer
    Private FileType() As Byte = New Byte(3) {}

    Private FormatChunk As New Chunk
    Private AvayaChunk As New Chunk
    Private FactChunk As New Chunk
    Private DataChunk As New Chunk
    ''' <summary>
    ''' Grows by one element for each chunk whose ID is not otherwise recognised.
    ''' </summary>
    Private OtherChunks() As Chunk = New Chunk() {}

    Public Sub New()
       
    End Sub

    Public Sub New(ByVal FileToAccess As String)
        SetCheckFile(FileToAccess)
    End Sub

    Public Function SetCheckFile(ByVal FileToAccess As String)
        If IO.File.Exists(FileToAccess) Then
            ' Cleared first so that if parsing throws, the object stays marked stale and later
            ' getters re-read the file.
            IsUptoDate = False
            Filename = FileToAccess
            ReadByteInfo()
            SetAllInfo()
            IsUptoDate = True
        Else
            Throw New Exception("File does not exist.")
        End If
    End Function

    Public Function GetAvayaCIDInfo() As String
        If IsUptoDate Then
            ' A missing or empty caller ID is returned as "".
            If AvayaCID Is Nothing Or AvayaCID = "" Then
                Return ""
            Else
                Return AvayaCID
            End If
        ElseIf Not IsUptoDate And Not (Filename = "" Or Filename Is Nothing) Then
            ReadByteInfo()
            SetAllInfo()
            Return AvayaCID
        Else

        End If

    End Function

    Public Function GetAvayaCIDNameInfo() As String
        If IsUptoDate Then
            If AvayaCIDName Is Nothing Or AvayaCIDName = "" Then
                Return ""
            Else
                Return AvayaCIDName
            End If
        ElseIf Not IsUptoDate And Not (Filename = "" Or Filename Is Nothing) Then
            ReadByteInfo()
            SetAllInfo()
            Return AvayaCIDName
        Else

        End If

    End Function

    Public Function GetAvayaDateTimeInfo() As DateTime
        ' ToLocalTime treats the stored value as UTC and shifts it into the machine's current
        ' zone.
        Dim Zone As TimeZone = TimeZone.CurrentTimeZone
        If IsUptoDate Then
            ' Comparing to Nothing tests for the default DateTime, which remains when no ALCH
            ' timestamp was parsed.
            If AvayaDateTime = Nothing Then
                Return Nothing
            Else
                Return Zone.ToLocalTime(AvayaDateTime)
            End If
        ElseIf Not IsUptoDate And Not (Filename = "" Or Filename Is Nothing) Then
            ReadByteInfo()
            SetAllInfo()
            Return Zone.ToLocalTime(AvayaDateTime)
        Else

        End If
    End Function

    Public Function GetAvayaDateTimeInfoasUTC() As DateTime
        
        If IsUptoDate Then
            If AvayaDateTime = Nothing Then
                Return Nothing
            Else
                Return AvayaDateTime
            End If
        ElseIf Not IsUptoDate And Not (Filename = "" Or Filename Is Nothing) Then
            ReadByteInfo()
            SetAllInfo()
            Return AvayaDateTime
        Else

        End If
    End Function

    Public Function GetWavefileLength() As Single
        If IsUptoDate Then
            If WaveLength = 0 Then
                Return 0
            Else
                Return WaveLength
            End If
        ElseIf Not IsUptoDate And Not (Filename = "" Or Filename Is Nothing) Then
            ReadByteInfo()
            SetAllInfo()
            Return WaveLength
        Else

        End If
    End Function

    ''' <summary>
    ''' Returns -1 when there is no filename or a required chunk is missing. Otherwise it fills
    ''' WaveLength and, if present, the ALCH-derived fields.
    ''' </summary>
    Private Function SetAllInfo() As Integer

        If Filename = Nothing Or Filename = "" Then
            Return -1
        End If

        If MainChunk Is Nothing Or FormatChunk Is Nothing Or DataChunk Is Nothing Then
            Return -1
        End If

        ' In the standard fmt layout, the sample rate is at offset 4 and the block alignment
        ' (bytes per sample frame) is at offset 12.
        Dim SamplingRate As UInt32 = BitConverter.ToUInt32(FormatChunk.ChunkData, 4)
        Dim BlockSize As UInt16 = BitConverter.ToUInt16(FormatChunk.ChunkData, 12)
        ' Divides data bytes by frame size to count sample frames: 160000 bytes at block size 2
        ' gives 80000 frames.
        Dim WaveTicks As Int64 = CLng(DataChunk.ChunkDataSize / BlockSize)

        ' Frames over sample rate, rounded to one decimal: 12345 frames at 8000 Hz gives 1.54,
        ' stored as 1.5.
        WaveLength = CSng(Math.Round((WaveTicks / SamplingRate), 1))

        ' AvayaChunk starts as an empty Chunk, so a Nothing ID means no ALCH chunk was found.
        If AvayaChunk.ChunkIDString Is Nothing Then
            'nothing to do here
        Else
            Dim FromASCII As New System.Text.ASCIIEncoding()
            Dim ZeroByteFound As Boolean = False
            Dim NewChar As Byte = Nothing
            ' The caller ID sits at offset 32 and the name at offset 64 of the ALCH data, each at
            ' most 32 bytes and ended by a zero byte.
            Dim VoicePrintCID() As Byte = New Byte(31) {}
            Dim VoicePrintCIDName() As Byte = New Byte(31) {}

            ZeroByteFound = False
            Dim CIDByteCounter As Integer = 0
            Do While Not (ZeroByteFound)
                ' Stops at the 32-byte limit or at the end of the chunk data, so an unterminated
                ' or short field cannot overrun either array.
                If CIDByteCounter >= VoicePrintCID.Length OrElse 32 + CIDByteCounter >= AvayaChunk.ChunkData.Length Then
                    Exit Do
                End If
                NewChar = AvayaChunk.ChunkData(32 + CIDByteCounter)
                If NewChar <> 0 Then
                    VoicePrintCID(CIDByteCounter) = NewChar
                    CIDByteCounter += 1
                Else
                    ZeroByteFound = True
                End If
            Loop
            ' Trims to the bytes actually read; with zero bytes the array becomes empty and the
            ' string decodes to "".
            ReDim Preserve VoicePrintCID(CIDByteCounter - 1)

            ZeroByteFound = False
            CIDByteCounter = 0
            NewChar = 0
            Do While Not (ZeroByteFound)
                If CIDByteCounter >= VoicePrintCIDName.Length OrElse 64 + CIDByteCounter >= AvayaChunk.ChunkData.Length Then
                    Exit Do
                End If
                NewChar = AvayaChunk.ChunkData(64 + CIDByteCounter)
                If NewChar <> 0 Then
                    VoicePrintCIDName(CIDByteCounter) = NewChar
                    CIDByteCounter += 1
                Else
                    ZeroByteFound = True
                End If
            Loop
            ReDim Preserve VoicePrintCIDName(CIDByteCounter - 1)

            AvayaCID = FromASCII.GetString(VoicePrintCID)
            AvayaCIDName = FromASCII.GetString(VoicePrintCIDName)

            ' An unsigned 32-bit seconds count since OriginDateTime, read little-endian at offset
            ' 96.
            Dim TimeSinceEpoch As UInt32 = BitConverter.ToUInt32(AvayaChunk.ChunkData, 96)
            ' Days and seconds are split so each fits the Int32 constructor arguments: 100000
            ' seconds becomes 1 day plus 13600 seconds, that is 1 day 03:46:40.
            Dim TimeStamp As New TimeSpan(CInt(TimeSinceEpoch \ SecondsPerDay), 0, 0, CInt(TimeSinceEpoch Mod SecondsPerDay))
            AvayaDateTime = OriginDateTime.Add(TimeStamp)
        End If
    End Function

    ''' <summary>
    ''' Validates the 12-byte RIFF header, then steps through the chunks, assigning each one to its
    ''' field by ID.
    ''' </summary>
    Private Function ReadByteInfo() As Integer
        Dim FromASCII As New System.Text.ASCIIEncoding()
        Dim BytesRead As Integer
        Dim FirstFileStream As System.IO.FileStream = IO.File.Open(Filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        Dim TestReader As New System.IO.BinaryReader(FirstFileStream)

        Dim ChunkStartingPoint As Long
        Dim WaveHeaderSize As Integer

        BytesRead = FirstFileStream.Read(MainChunk, 0, MainChunk.Length)
        If BytesRead <> MainChunk.Length Then
            FirstFileStream.Close()
            Throw New Exception("Error Reading File")
        End If
        ' The reader shares the stream position, so this reads the size field right after the four
        ' ID bytes.
        WholeFileSize = TestReader.ReadInt32
        BytesRead = FirstFileStream.Read(FileType, 0, FileType.Length)
        If BytesRead <> FileType.Length Then
            FirstFileStream.Close()
            Throw New Exception("Error Reading File")
        End If

        Dim FileTypeName As String = FromASCII.GetString(FileType)
        If FileTypeName <> "WAVE" Then
            FirstFileStream.Close()
            Throw New Exception("Invalid Wave File")
        End If

        FirstFileStream.Close()
        ' Offsets are counted from just after the RIFF size field, where the RIFF size is measured
        ' from, so the form type occupies the first 4 bytes.
        ChunkStartingPoint = FileType.Length
        ' The byte size of the Integer size field (4), added back when converting to an absolute
        ' file offset.
        WaveHeaderSize = System.Runtime.InteropServices.Marshal.SizeOf(WholeFileSize)
        ' Continues while a full 8-byte chunk header still fits within the declared RIFF size.
        Do While ChunkStartingPoint + 8 < WholeFileSize
            ' The absolute offset is the relative offset plus 8: the first chunk starts at byte
            ' 12, and after a 16-byte fmt chunk (span 24) the next starts at byte 36.
            Dim ChunkToWorkWith As New Chunk(Filename, CInt(ChunkStartingPoint + MainChunk.Length + WaveHeaderSize))
            ChunkStartingPoint = ChunkStartingPoint + ChunkToWorkWith.Length

            ' A later chunk with the same ID replaces the earlier one.
            Select Case ChunkToWorkWith.ChunkIDString
                Case "fmt "
                    FormatChunk = ChunkToWorkWith
                Case "data"
                    DataChunk = ChunkToWorkWith
                Case "ALCH"
                    AvayaChunk = ChunkToWorkWith
                Case "fact"
                    FactChunk = ChunkToWorkWith
                Case Else
                    ReDim Preserve OtherChunks(OtherChunks.Length)
                    OtherChunks(OtherChunks.Length - 1) = ChunkToWorkWith
            End Select
        Loop

    End Function
End Class

''' <summary>
''' Holds one RIFF chunk: its four-character ID, declared data size, the data bytes read, and
''' Length, the chunk's full span including its header.
''' </summary>
Public Class Chunk
    Public ChunkID(3) As Byte
    Public ChunkSize(3) As Byte
    Public ChunkIDString As String
    Public ChunkDataSize As Int32
    Public ChunkData() As Byte
    Public Length As Int32

    Public Sub New()
        
    End Sub
    Public Sub New(ByVal FileNameToRead As String, ByVal OffsetToStart As Int32)
        GetChunk(FileNameToRead, OffsetToStart)
    End Sub

    ''' <summary>
    ''' Opens its own stream each time, so callers pass the absolute offset of the chunk header.
    ''' </summary>
    Public Function GetChunk(ByVal FileNameToRead As String, ByVal OffsetToStart As Int32) As Boolean
        Dim FromASCII As New System.Text.ASCIIEncoding()
        Dim BytesRead As Integer
        Dim FirstFileStream As System.IO.FileStream = IO.File.Open(FileNameToRead, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)

        FirstFileStream.Seek(OffsetToStart, System.IO.SeekOrigin.Begin)

        Try
            BytesRead = FirstFileStream.Read(ChunkID, 0, ChunkID.Length)
        Catch ex As Exception
            Throw (ex)
        End Try

        ' Fewer than four ID bytes means the offset is past the end of the file.
        If BytesRead <> ChunkID.Length Then
            FirstFileStream.Close()
            Throw New Exception("Unexpected End of File")
        End If
        ChunkIDString = FromASCII.GetString(ChunkID)

        Dim DataSizeReader As New System.IO.BinaryReader(FirstFileStream)
        ' The chunk size is a little-endian Int32 that follows the ID directly.
        ChunkDataSize = DataSizeReader.ReadInt32
        If ChunkDataSize < 0 Then
            DataSizeReader.Close()
            FirstFileStream.Close()
            Throw New Exception("Invalid Chunk Size")
        End If
        ' The read is clamped to the bytes left in the file, so a truncated final chunk gives
        ' shorter ChunkData while ChunkDataSize keeps the declared value.
        Dim BytesAvailable As Long = FirstFileStream.Length - FirstFileStream.Position
        Dim BytesToRead As Integer = CInt(Math.Max(0L, Math.Min(CLng(ChunkDataSize), BytesAvailable)))
        ChunkData = DataSizeReader.ReadBytes(BytesToRead)
        DataSizeReader.Close()
        FirstFileStream.Close()
        ' A chunk of odd size is followed by a pad byte, so the next chunk starts after it.
        Length = ChunkID.Length + 4 + ChunkDataSize + (ChunkDataSize And 1)
    End Function

End Class
