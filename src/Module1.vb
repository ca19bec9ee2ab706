''' <summary>
''' Data that Form1's senders share: the port's name and settings, the check-word table and offset
''' words of the RDS blocks, the groups, and the bytes built from them for the encoder.
''' </summary>
Module Module1

    Public COMSTRING As String
    Public ParametryPortu As String
    Public MyDCB As DCB

    ' k(I) is the check word of message bit I; A, B, C and D are the offset words of the blocks.
    Public k(15) As Long
    Public A, B, C, D As Long

    Public PoleGrup(8, 4) As Long
    Public PoleGrupTXT(32, 4) As Long
    Public PoleGrupTime(2, 4) As Long

    Public RDSData(416) As Byte
    Public RDSDataTXT(1664) As Byte
    Public RDSDataTime(104) As Byte

    Public Structure DCB
        Public DCBlength As Integer
        Public BaudRate As Integer
        Public fBitFields As Integer
        Public Parity As dcbParity
        Public ByteSize As Byte
        Public StopBits As dcbStopBits
    End Structure

    Public Enum dcbParity As Byte
        NOPARITY = 0
    End Enum

    Public Enum dcbStopBits As Byte
        ONESTOPBIT = 0
    End Enum

End Module
