Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic

Module AcquireMod
    '-------------- Constants for different settings
    Public Const DEMO_STOPPED As Integer = 0 'demo is stopped.
    Public Const DEMO_RUNNING As Integer = 1 'demo is running.

    '-------------  Global Variables
    Public ParXchHandle As Integer    'holds handle for Acquire DLL
    Public DriverName As String   'name of the driver
    Public ModelName As String    'name of the model
    Public XchModel As Integer    'type of Analog I/O Xchanger being used
    Public PortMode As Integer    'port mode being used (DioModemode)
    Public ParXchAnalogChannels As Integer    'number of analog channels supported by board
    Public FifoSize As Integer    'size of FIFO
    Public Nvalues As Integer     'number of sample per channel for 100 ms
    Public FileNum As Integer 'current file number (next file that will be saved)
    Public DemoState As Integer 'current state of demo - either DEMO_RUNNING or DEMO_STOPPED
    Public DataArray() As Integer 'array used to store data before writing it to a file
    Public WorkingDir As String  'current working directory
    Public MsgWords As String    'string used to hold words that will be displayed in a message box
    Public MsgResponse As MsgBoxResult   'response from user when a message box is displayed

    '-----------------------------  SrOutHdr data structures  ---------------------------------
    Public Const INIMAXTITLE As Integer = 12
    Public Const HDR_TOTAL_CHANNELS As Integer = 11

    'Contains information about each channel
    Public Structure Channel_Data
        Dim Channel As Integer
        <VBFixedArray(INIMAXTITLE - 1)> Dim Title() As Byte
    End Structure

    ''' <summary>
    ''' FilePut writes this field by field with no padding: a 32-byte Id, four 4-byte Integers,
    ''' four 8-byte Doubles, then 11 channel records of 4 + 12 bytes each, for 256 bytes in all.
    ''' </summary>
    Public Structure SrOutHdr
        <VBFixedArray(31)> Dim Id() As Byte
        Dim Channels As Integer
        Dim RecordPts As Integer
        Dim WordSize As Integer
        Dim DataCoding As Integer
        Dim SamplingRate As Double
        Dim Gain As Double
        Dim FilterCoeff As Double
        Dim FilterScale As Double
        <VBFixedArray(HDR_TOTAL_CHANNELS - 1)> Dim ChannelList() As Channel_Data
    End Structure
    Public HDR As SrOutHdr

    'Used to initialize arrays
    Public Sub Channel_Data_Initialize(ByRef Channel_Data As Channel_Data)
        ReDim Channel_Data.Title(INIMAXTITLE - 1)
    End Sub


    Public Sub SrOutHdr_Initialize(ByRef SrOutHdr As SrOutHdr)
        Dim i As Short

        ' Id(31) gives 32 elements, matching VBFixedArray(31).
        ReDim SrOutHdr.Id(31)

        ReDim SrOutHdr.ChannelList(HDR_TOTAL_CHANNELS - 1)

        For i = 0 To HDR_TOTAL_CHANNELS - 1
            ' ChannelList(i) is passed ByRef, so its Title array is set in place in the
            ' header.
            Channel_Data_Initialize(SrOutHdr.ChannelList(i))
        Next i
    End Sub

    '--************************************************************************************--
    'this subroutine writes data to a header file 
    Public Sub Write_Header(ByRef Nchan As Integer, ByRef Npts As Integer, ByRef DataFormat As Integer, ByRef SampleRate As Double, ByRef GainLog As Integer)
        Dim HdrFNum As Short    'file number of header file
        Dim HdrFName As String  'name of header file
        Dim Channel As Short

        ' This must run before the Id and Title bytes are set, because a new structure holds
        ' no arrays. It also gives fresh zeroed arrays on every call, so unused channel slots
        ' and the bytes after each terminating 0 are written as zeros.
        SrOutHdr_Initialize(HDR)

        'Setting ID to "SR PAR CHx"

        HDR.Id(0) = Asc("S")
        HDR.Id(1) = Asc("R")
        HDR.Id(2) = Asc(" ")
        HDR.Id(3) = Asc("P")
        HDR.Id(4) = Asc("A")
        HDR.Id(5) = Asc("R")
        HDR.Id(6) = Asc("x")
        HDR.Id(7) = Asc("C")
        HDR.Id(8) = Asc("H")
        HDR.Id(9) = 0 'NULL

        ' the number of channels that are saved to each disk file
        HDR.Channels = Nchan

        'number of data points per channel in a disk file ( can not be >2**31 )
        HDR.RecordPts = Npts

        'bytes per data point ( either 2 or 4 )
        HDR.WordSize = 4

        '1 = BINARY  2 = INTEL 1's comp  3 = INTEL 2's comp for integers
        If DataFormat = PARXCH_DF_OFFSET Then
            HDR.DataCoding = 0
        Else
            HDR.DataCoding = 1
        End If

        'sampling rate for each channel ( 2000 = 2000 samples per sec )
        HDR.SamplingRate = SampleRate

        'setting programmable gain
        'in this case gain is set to 1
        HDR.Gain = 1 ^ GainLog

        'deleted, no longer used
        HDR.FilterCoeff = 0

        'deleted, no longer used
        HDR.FilterScale = 1

        'Setting up each channel
        For Channel = 0 To HDR.Channels - 1
            'disk file channel number ( starting with 0 )
            HDR.ChannelList(Channel).Channel = Channel

            ' channel name is set to "CH#"
            HDR.ChannelList(Channel).Title(0) = Asc("C")
            HDR.ChannelList(Channel).Title(1) = Asc("H")
            HDR.ChannelList(Channel).Title(2) = Asc("0")
            ' The channel number is added to the digit code, so channel 3 gives "CH03". The
            ' loop indexes ChannelList, so Nchan must not exceed HDR_TOTAL_CHANNELS (11).
            HDR.ChannelList(Channel).Title(3) = Asc("0") + Channel
            HDR.ChannelList(Channel).Title(4) = 0 'NULL
        Next Channel

        'Creating header file
        HdrFName = WorkingDir & "\DEMO.HDR"
        HdrFNum = FreeFile()
        FileOpen(HdrFNum, HdrFName, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
        If Err.Number <> 0 Then
            MsgWords = "ERROR " & CStr(Err.Number) & ": " & Err.Description
            MsgWords = MsgWords & vbCrLf & "Can't open file " & HdrFName
            MsgResponse = MsgBox(MsgWords,, "ERR_FILE")
            Err.Clear()
        End If

        'write configuration and channel data to the file
        FilePut(HdrFNum, HDR, 1)
        If Err.Number <> 0 Then
            MsgWords = "ERROR " & CStr(Err.Number) & ": " & Err.Description
            MsgWords = MsgWords & vbCrLf & "Can't write to file " & HdrFName
            MsgResponse = MsgBox(MsgWords,, "ERR_FILE")
            Err.Clear()
        End If

        ' Passing the number closes only this file; FileClose with no arguments would close
        ' every open file.
        FileClose(HdrFNum) 'close the header file
    End Sub

    '--************************************************************************************--
    'this subroutine writes data to one of the .OUT files
    'DataArray is the data array, should be of data type int (32-bit integer)
    Public Sub Write_Data()
        Dim OutFNum As Short    'holds file number of .OUT file
        ' The name is FileNum zero-padded to 8 digits, so 51 gives 00000051.OUT. Str puts a
        ' leading space before positive numbers, which Trim strips. FileNum must stay below
        ' 100000000, or the padding count goes negative.
        Dim OutFName As String  'file name of .OUT file

        'File name should be of the form 00001023.out, 00000051.out, etc.
        '                  01234567
        'Adding padding of 0s so that the filename is 8 characters long
        OutFName = WorkingDir & "\" & New String("0", 8 - Len(Trim(Str(FileNum)))) & Trim(Str(FileNum)) & ".OUT"

        OutFNum = FreeFile()
        FileOpen(OutFNum, OutFName, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
        If Err.Number <> 0 Then
            MsgWords = "ERROR " & CStr(Err.Number) & ": " & Err.Description
            MsgWords = MsgWords & vbCrLf & "Can't open file " & OutFName
            MsgResponse = MsgBox(MsgWords,, "ERR_FILE")
            Err.Clear()
        End If

        ' Passing False for ArrayIsDynamic writes no array descriptor, only the values. Each
        ' Integer takes 4 bytes, which matches HDR.WordSize.
        FilePut(OutFNum, DataArray, 1, False, False)
        If Err.Number <> 0 Then
            MsgWords = "ERROR " & CStr(Err.Number) & ": " & Err.Description
            MsgWords = MsgWords & vbCrLf & "Can't write to file " & OutFName
            MsgResponse = MsgBox(MsgWords,, "ERR_FILE")
            Err.Clear()
        End If

        FileClose(OutFNum) 'close it

        ' FileNum is advanced only after the close, so it names the file the next call will
        ' create.
        FileNum = FileNum + 1

    End Sub

    '--************************************************************************************--
    'this subroutine starts the program: it opens the main form
    Public Sub Main()
        ' ShowDialog, not Application.Run: Exit can close the form inside RunBtn_Click's DoEvents, and under Mono that DoEvents drops the quit message that Application.Run waits for.
        Dim MainForm As New Acquire
        MainForm.ShowDialog()
    End Sub

End Module
