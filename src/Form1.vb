' Drives a serial-port RDS encoder from a Windows Forms window. PI, PTY, TP, MS, DI, AF and PS
' values from the form, and RT lines from a text bank, are packed into 16-bit block words.
' PocitejBlok extends each word into a 26-bit block, and the blocks are stored in the PoleGrup
' arrays. The Generuj…Data routines flatten those blocks, most significant bit first, into one
' byte per bit position. The Odesilej routines open COMSTRING and write four zero bytes, a lead
' byte and that byte stream. Timers repeat the sends (RT bank, PS1/PS2 alternation, RT shown as PS
' pieces, clock each minute, end of traffic announcement). The k table and offset words A–D set in
' Form1_Load must exist before any block is built, and the INI field order must match between
' UlozParametry and NactiParametry.
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set to True by the field validators whenever they reject an entry; this class never sets it
    ''' back to False.
    ''' </summary>
    Public chyba As Boolean

    ''' <summary>
    ''' Shared, so the value belongs to the class rather than to one form instance. COMSTRING is
    ''' rebuilt from it as "COM" plus the number, so 3 gives "COM3".
    ''' </summary>
    Public Shared PortNo As Byte
    ''' <summary>
    ''' The PS text for the next PS build. VyplnPoleGrup pads it in place with spaces, so after any
    ''' build it holds exactly 8 characters.
    ''' </summary>
    Public PS As String
    ''' <summary>
    ''' Radiotext for the next RT build, expected to be at most 64 characters. VyplnPoleGrupTXT pads
    ''' it to 64 to cut it into blocks and right-trims it again before returning.
    ''' </summary>
    Public RT As String
    ''' <summary>
    ''' Records which PS TimerPS_Tick sent last. It is flipped before each send, so from its start
    ''' value True the first alternating tick sends txtPS2 and the next one sends txtPscode.
    ''' </summary>
    Public PS12 As Boolean = True
    ''' <summary>
    ''' Zero-based index into TextBoxBankRT.Lines of the bank line that TimerRT_Tick sends next.
    ''' </summary>
    Public NoRT As Integer = 0
    ''' <summary>
    ''' One-based index of the 8-character piece of UpravujOsmice(RT) that TimerRTPS_Tick sends
    ''' next. Every routine that changes RT or the bank sets it back to 1.
    ''' </summary>
    Public NforPS As Byte
    ''' <summary>
    ''' True while PS is fed from RT pieces by TimerRTPS rather than by TimerPS. TA0_Click uses it
    ''' to restart the matching timer, and TimerTime_Tick mirrors it in PictureRTintoPS.
    ''' </summary>
    Public RTintoPS As Boolean = False
    ''' <summary>
    ''' Raised by NactiParametry when reading the INI file fails. Form1_Load then shows the
    ''' first-start dialog and unlocks the parameters, instead of sending the first RT line.
    ''' </summary>
    Public FirstStart As Boolean = False

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for dialogs such as the open-file and print
    ''' dialogs used here.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

#Region "Funkce pro generování RDS skupin"

    Private Function PocitejBlok(ByVal Message As Long, ByVal OffsetWord As Long) As Long

        ' Kotevní fce pro počítání bloků.

        Dim I As Byte
        Dim W, Q As Long

        Q = 0

        For I = 0 To 15
            W = (Message And 2 ^ I)
            ' IIf evaluates both branches, but both are plain values, so a clear bit leaves Q
            ' unchanged and a set bit XORs in k(I).
            Q = IIf(W = 0, Q, Q Xor (k(I)))
        Next

        ' Each block position gets its own offset word, so the same message word produces a
        ' different check word in blocks 1, 2, 3 and 4.
        Q = Q Xor OffsetWord

        ' Multiplying by 1024 moves the 16 message bits to bits 10–25, which are the bits
        ' GenerujRDSData reads from 25 down to 0.
        W = Message * 1024 Or Q

        Return W

    End Function


    ''' <summary>
    ''' Fills row N of PoleGrup with four 26-bit blocks, pairing the blocks with offset words A, B,
    ''' C and D in that order. GenerujGrupuTXT and GenerujGrupuTime do the same for PoleGrupTXT and
    ''' PoleGrupTime.
    ''' </summary>
    Private Sub GenerujGrupu(ByVal BlokA As Long, _
                    ByVal BlokB As Long, _
                    ByVal BlokC As Long, _
                    ByVal BlokD As Long, _
                    ByVal N As Byte)

        PoleGrup(N, 1) = PocitejBlok(BlokA, A)
        PoleGrup(N, 2) = PocitejBlok(BlokB, B)
        PoleGrup(N, 3) = PocitejBlok(BlokC, C)
        PoleGrup(N, 4) = PocitejBlok(BlokD, D)

    End Sub

    Private Sub GenerujGrupuTXT(ByVal BlokA As Long, _
                    ByVal BlokB As Long, _
                    ByVal BlokC As Long, _
                    ByVal BlokD As Long, _
                    ByVal N As Byte)

        PoleGrupTXT(N, 1) = PocitejBlok(BlokA, A)
        PoleGrupTXT(N, 2) = PocitejBlok(BlokB, B)
        PoleGrupTXT(N, 3) = PocitejBlok(BlokC, C)
        PoleGrupTXT(N, 4) = PocitejBlok(BlokD, D)

    End Sub

    Private Sub GenerujGrupuTime(ByVal BlokA As Long, _
                    ByVal BlokB As Long, _
                    ByVal BlokC As Long, _
                    ByVal BlokD As Long, _
                    ByVal N As Byte)

        PoleGrupTime(N, 1) = PocitejBlok(BlokA, A)
        PoleGrupTime(N, 2) = PocitejBlok(BlokB, B)
        PoleGrupTime(N, 3) = PocitejBlok(BlokC, C)
        PoleGrupTime(N, 4) = PocitejBlok(BlokD, D)

    End Sub
    ''' <summary>
    ''' Builds eight PS groups into PoleGrup rows 1–8. Block A is the PI code. Block B holds MS in
    ''' bit 3, PTY in bits 5–9 and TP in bit 10, plus the row's segment number 0–3 in bits 0–1; DI
    ''' is added as bit 2 in the fourth segment only. Example: MS 1, PTY 10 and TP 1 give 8 + 320 +
    ''' 1024 = 1352, so rows 1–4 carry 1352, 1353, 1354 and, with DI 1, 1352 + 3 + 4 = 1359.
    ''' </summary>
    Private Sub VyplnPoleGrup()

        Dim BlokA, BlokB, BlokC, BlokD As Long
        ' PocetAF (0–7) counts the AF boxes that hold any text, but the encoding reads AF1, AF2 …
        ' in order, so the count only matches when the filled boxes start at AF1 with no gaps.
        ' Each frequency becomes (f − 87.5) × 10, so 98.5 gives 110. Row 1's block C is (224 +
        ' PocetAF) × 256 plus the AF1 code, or 57549 when there is no AF. Rows 2–4 pack two codes
        ' as high and low byte. The low byte is 205 when the count ends on an even number, and
        ' rows 3–4 fall back to 52685 when no AFs remain. Example: two AFs with AF1 98.5 give 226
        ' × 256 + 110 = 57966.
        Dim PocetAF As Byte = 0

        If txtAF1.Text <> "" Then PocetAF = PocetAF + 1
        If txtAF2.Text <> "" Then PocetAF = PocetAF + 1
        If txtAF3.Text <> "" Then PocetAF = PocetAF + 1
        If txtAF4.Text <> "" Then PocetAF = PocetAF + 1
        If txtAF5.Text <> "" Then PocetAF = PocetAF + 1
        If txtAF6.Text <> "" Then PocetAF = PocetAF + 1
        If txtAF7.Text <> "" Then PocetAF = PocetAF + 1

        ' Pads PS to 8 characters so rows 1–4 can take characters 1–2, 3–4, 5–6 and 7–8 as block
        ' D, with the first character in the high byte (Asc × 256). A PS longer than 8 makes the
        ' count negative, which Space rejects with an error. With zero or one AF, the If for row 2
        ' has no Else, so row 2 repeats row 1's block C.
        PS = PS + Space(8 - Len(PS))
        ' Blok A
        BlokA = (Val("&H" + txtPICode.Text)) And 65535

        ' Blok B
        BlokB = (Val(txtMS.Text) * 8) + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024)

        ' Blok C
        BlokC = IIf(PocetAF = 0, 57549, (224 + PocetAF) * 256 + (Val(txtAF1.Text) - 87.5) * 10)

        ' Blok D
        BlokD = Asc(Mid(PS, 1, 1)) * 256 + Asc(Mid(PS, 2, 1))

        ' Generace první skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 1)

        ' posunutí BlokB
        BlokB = BlokB + 1

        ' Blok C
        If PocetAF > 1 Then BlokC = ((Val(txtAF2.Text) - 87.5) * 10) * 256 + _
        IIf(PocetAF = 2, 205, (Val(txtAF3.Text) - 87.5) * 10)

        ' Blok D
        BlokD = Asc(Mid(PS, 3, 1)) * 256 + Asc(Mid(PS, 4, 1))

        ' Generace druhé skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 2)

        ' posunutí BlokB
        BlokB = BlokB + 1

        ' Blok C
        If PocetAF > 3 Then BlokC = ((Val(txtAF4.Text) - 87.5) * 10) * 256 + _
        IIf(PocetAF = 4, 205, (Val(txtAF5.Text) - 87.5) * 10) _
        Else BlokC = 52685

        ' Blok D
        BlokD = Asc(Mid(PS, 5, 1)) * 256 + Asc(Mid(PS, 6, 1))

        ' Generace třetí skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 3)

        ' posunutí BlokB
        BlokB = BlokB + 1 + (Val(txtDI.Text) * 4)

        ' Blok C
        If PocetAF > 5 Then BlokC = ((Val(txtAF6.Text) - 87.5) * 10) * 256 + _
              IIf(PocetAF = 6, 205, (Val(txtAF7.Text) - 87.5) * 10) _
        Else BlokC = 52685

        ' Blok D
        BlokD = Asc(Mid(PS, 7, 1)) * 256 + Asc(Mid(PS, 8, 1))

        ' Generace čtvrté skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 4)

        ' PS is already 8 characters here, so this padding adds nothing. Rows 5–8 repeat rows 1–4,
        ' except that block B also gets txtTP × 16 (bit 4). With TP 0 the two halves are
        ' identical, and with TP 1 they differ only in that bit. GenerujRDSData puts row N in bit
        ' 0 and row N + 4 in bit 1 of the same output bytes.
        PS = PS + Space(8 - Len(PS))
        ' Blok A
        BlokA = (Val("&H" + txtPICode.Text)) And 65535

        ' Blok B
        BlokB = (Val(txtMS.Text) * 8) + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + (Val(txtTP.Text) * 16)

        ' Blok C
        BlokC = IIf(PocetAF = 0, 57549, (224 + PocetAF) * 256 + (Val(txtAF1.Text) - 87.5) * 10)

        ' Blok D
        BlokD = Asc(Mid(PS, 1, 1)) * 256 + Asc(Mid(PS, 2, 1))

        ' Generace páté skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 5)

        ' posunutí BlokB
        BlokB = BlokB + 1

        ' Blok C
        If PocetAF > 1 Then BlokC = ((Val(txtAF2.Text) - 87.5) * 10) * 256 + _
        IIf(PocetAF = 2, 205, (Val(txtAF3.Text) - 87.5) * 10)

        ' Blok D
        BlokD = Asc(Mid(PS, 3, 1)) * 256 + Asc(Mid(PS, 4, 1))

        ' Generace šesté skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 6)

        ' posunutí BlokB
        BlokB = BlokB + 1

        ' Blok C
        If PocetAF > 3 Then BlokC = ((Val(txtAF4.Text) - 87.5) * 10) * 256 + _
        IIf(PocetAF = 4, 205, (Val(txtAF5.Text) - 87.5) * 10) _
        Else BlokC = 52685

        ' Blok D
        BlokD = Asc(Mid(PS, 5, 1)) * 256 + Asc(Mid(PS, 6, 1))

        ' Generace sedme skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 7)

        ' posunutí BlokB
        BlokB = BlokB + 1 + (Val(txtDI.Text) * 4)

        ' Blok C
        If PocetAF > 5 Then BlokC = ((Val(txtAF6.Text) - 87.5) * 10) * 256 + _
              IIf(PocetAF = 6, 205, (Val(txtAF7.Text) - 87.5) * 10) _
        Else BlokC = 52685

        ' Blok D
        BlokD = Asc(Mid(PS, 7, 1)) * 256 + Asc(Mid(PS, 8, 1))

        ' Generace osme skupiny
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 8)

    End Sub

    ''' <summary>
    ''' Builds 16 RT groups into PoleGrupTXT rows 1–16, plus an identical copy in rows 17–32, which
    ''' GenerujRDSTXTData merges as bit 0 and bit 1 of the same bytes. Block B carries the segment
    ''' number J (0–15) in bits 0–3, PTY in bits 5–9, TP in bit 10, and bit 13 set. Blocks C and D
    ''' carry RT characters 4J+1 to 4J+4, with the first of each pair in the high byte.
    ''' </summary>
    Private Sub VyplnPoleGrupTXT()


        Dim BlokA, BlokB, BlokC, BlokD As Long

        ' Pads RT to 64 characters so every Mid below finds a character. RT longer than 64 makes
        ' the count negative and Space raises an error; TimerRT_Tick cuts bank lines to 64
        ' beforehand.
        RT = RT + Space(64 - Len(RT))
        ' 1st part of RT

        ' Blok A
        BlokA = (Val("&H" + txtPICode.Text)) And 65535

        Dim J As Byte
        ' Example: J = 2 puts segment 2 in block B, RT characters 9–10 in block C and 11–12 in
        ' block D, and the group goes to row 3.
        For J = 0 To 15
            ' Blok B
            BlokB = J + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + (2 ^ 13)

            ' Blok C
            BlokC = Asc(Mid(RT, 4 * J + 1, 1)) * 256 + Asc(Mid(RT, 4 * J + 2, 1))

            ' Blok D
            BlokD = Asc(Mid(RT, 4 * J + 3, 1)) * 256 + Asc(Mid(RT, 4 * J + 4, 1))

            ' Generace x-té skupiny
            GenerujGrupuTXT(BlokA, BlokB, BlokC, BlokD, J + 1)

        Next

        ' Blok A
        BlokA = (Val("&H" + txtPICode.Text)) And 65535

        ' Repeats the first loop exactly and stores each group in row J + 1 + 2 ^ 4, so rows 17–32
        ' equal rows 1–16.
        For J = 0 To 15
            ' Blok B
            BlokB = J + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + (2 ^ 13)

            ' Blok C
            BlokC = Asc(Mid(RT, 4 * J + 1, 1)) * 256 + Asc(Mid(RT, 4 * J + 2, 1))

            ' Blok D
            BlokD = Asc(Mid(RT, 4 * J + 3, 1)) * 256 + Asc(Mid(RT, 4 * J + 4, 1))

            ' Generace x-té skupiny
            GenerujGrupuTXT(BlokA, BlokB, BlokC, BlokD, J + 1 + 2 ^ 4)

        Next

        ' Removes the padding so RT does not keep it after the send; any trailing spaces the
        ' caller put in RT are removed as well.
        RT = RTrim(RT)
    End Sub

    ''' <summary>
    ''' Builds one clock-time group from the local date and time into PoleGrupTime rows 1 and 2,
    ''' which are identical; GenerujRDSTimeData reads only row 1. The date becomes a Modified Julian
    ''' Day number whose 17 bits are split over blocks B and C, and hour and minute fill blocks C
    ''' and D.
    ''' </summary>
    Private Sub VyplnPoleGrupCasu()

        Dim BlokA, BlokB, BlokC, BlokD As Long
        Dim L, H, M, Min As Byte
        Dim MJD As Long
        Dim J As Integer
        Dim G As Byte

        ' The local Now shadows DateAndTime.Now, so all five fields come from one reading and
        ' cannot straddle a change of minute or hour.
        Dim Now As Date = DateAndTime.Now

        ' Blok A
        BlokA = (Val("&H" + txtPICode.Text)) And 65535

        M = Month(Now)
        L = DateAndTime.Day(Now)
        ' Years are counted from 1900, as the day-number formula below expects.
        J = Year(Now) - 1900
        H = Hour(Now)
        Min = Minute(Now)

        ' January and February count as months 13 and 14 of the previous year: G = 1 lowers the
        ' year by one and adds 12 to the month. Example with G = 0, L = 1, M = 3 and J = 100:
        ' 14956 + 1 + Int(36525) + Int(4 × 30.6001 = 122.4004) = 14956 + 1 + 36525 + 122 = 51604.
        If M = 1 Or M = 2 Then G = 1 Else G = 0
        ' Blok B
        MJD = 14956 + L + Int((J - G) * 365.25) + Int((M + 1 + G * 12) * 30.6001)
        ' Bits 15–16 of MJD go to bits 0–1 of block B, beside PTY (bits 5–9), TP (bit 10) and bit
        ' 14. The division by &H8000 is exact because the masked value is a multiple of it. Block
        ' C takes hour bit 4 in bit 0 and MJD bits 0–14 in bits 1–15. Block D takes the minutes in
        ' bits 6–11 and hour bits 0–3 in bits 12–15, leaving bits 0–5 zero. Example: MJD 51604 has
        ' bit 15 set, so block B bits 0–1 are 1 and block C gets (51604 And 32767) × 2 = 37672.
        BlokB = ((MJD And &H18000) / &H8000) + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + 16384

        ' Blok C
        BlokC = ((H And &H10) / &H10) + ((MJD And 32767) * 2)

        ' Blok D
        BlokD = Min * 64 + ((H And &HF) * &H1000)

        ' Generace x-té skupiny
        GenerujGrupuTime(BlokA, BlokB, BlokC, BlokD, 1)

        ' Generace x-té skupiny
        GenerujGrupuTime(BlokA, BlokB, BlokC, BlokD, 2)

    End Sub


    ''' <summary>
    ''' Flattens PoleGrup rows 1–4 into RDSData(1..416). For each of the 4 × 4 blocks, bits 25 down
    ''' to 0 each become one byte: bit 0 is the bit from row Gr, and bit 1 is the same bit from row
    ''' Gr + 4, so every byte is 0–3. The total of 416 = 32 × 13 is the count that OdesilejPS and
    ''' OdesilejDoKoderu send.
    ''' </summary>
    Private Sub GenerujRDSData()

        Dim RDSDataPtr As Integer = 1
        Dim Gr, J As Byte
        Dim B As Integer

        For Gr = 1 To 4
            For J = 1 To 4

                For B = 25 To 0 Step -1

                    ' (x And 2^B) / 2^B extracts bit B as 0 or 1. The / is floating division, and
                    ' it is exact here because the masked value is either 0 or 2^B.
                    RDSData(RDSDataPtr) = (PoleGrup(Gr, J) And (2 ^ B)) / (2 ^ B)
                    RDSData(RDSDataPtr) = RDSData(RDSDataPtr) + _
                    ((PoleGrup(Gr + 4, J) And (2 ^ B)) / (2 ^ B)) * 2
                    ' On second instance

                    RDSDataPtr = RDSDataPtr + 1
                Next

            Next
        Next

    End Sub

    ''' <summary>
    ''' Same flattening for RT: 16 groups × 4 blocks × 26 bits = 1664 = 32 × 13 × 4 bytes in
    ''' RDSDataTXT. Row Gr gives bit 0 and row Gr + 16 gives bit 1. VyplnPoleGrupTXT makes those
    ''' rows equal, so each byte is 0 or 3.
    ''' </summary>
    Private Sub GenerujRDSTXTData()


        Dim RDSDataPtr As Integer = 1
        Dim Gr, J As Byte
        Dim B As Integer

        For Gr = 1 To 16
            For J = 1 To 4

                For B = 25 To 0 Step -1

                    RDSDataTXT(RDSDataPtr) = (PoleGrupTXT(Gr, J) And (2 ^ B)) / (2 ^ B)
                    RDSDataTXT(RDSDataPtr) = RDSDataTXT(RDSDataPtr) + _
                    ((PoleGrupTXT(Gr + 16, J) And (2 ^ B)) / (2 ^ B)) * 2
                    ' On second instance

                    RDSDataPtr = RDSDataPtr + 1

                Next

            Next
        Next

    End Sub

    ''' <summary>
    ''' Flattens the single time group into RDSDataTime(1..104), 4 × 26 bytes. Both bits come from
    ''' row 1, so each byte is 0 or 3, and row 2 of PoleGrupTime is not read.
    ''' </summary>
    Private Sub GenerujRDSTimeData()

        Dim RDSDataPtr As Integer = 1
        Dim Gr, J As Byte
        Dim B As Integer

        For Gr = 1 To 1
            For J = 1 To 4

                For B = 25 To 0 Step -1

                    RDSDataTime(RDSDataPtr) = (PoleGrupTime(Gr, J) And (2 ^ B)) / (2 ^ B)
                    RDSDataTime(RDSDataPtr) = RDSDataTime(RDSDataPtr) + _
                    ((PoleGrupTime(Gr, J) And (2 ^ B)) / (2 ^ B)) * 2

                    RDSDataPtr = RDSDataPtr + 1

                Next

            Next
        Next

    End Sub


#End Region


    'Handles the Clicks of the menus
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuTransparent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransparent.Click
        ' Makes the window 70 % opaque; mnuSolid_Click restores full opacity.
        Me.Opacity = 0.7
    End Sub

    Private Sub mnuSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolid.Click
        Me.Opacity = 1
    End Sub

    Public Sub cmdSendEnc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendEnc.Click
        'This Button sends all the data including the PS, RDS and PI codes to the encoder/


        stbRDS.Text = "ALL RDS Data TRANSMIT.."


        ' PS must be set before OdesilejDoKoderu, which pads and encodes whatever PS holds at that
        ' moment.
        PS = txtPscode.Text
        OdesilejDoKoderu()
        Module1.Sleep(10)



        stbRDS.Text = "RDS Data Status - IDDLE"


    End Sub


    ''' <summary>
    ''' Both PS timers are stopped first, so neither alternation nor RT pieces replace the weather
    ''' PS on their next tick. btnNormal_Click or TA0_Click restart one of them.
    ''' </summary>
    Private Sub btnWeather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeather.Click
        stbRDS.Text = "RDS Data PS TRANSMIT..."
        TimerRTPS.Enabled = False
        TimerPS.Enabled = False
        PS = txtWeatherPS.Text
        OdesilejPS()
        Module1.Sleep(10)
        ' Shown after the send, when VyplnPoleGrup has already padded PS to 8 characters.
        txtActualPS.Text = PS

        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    Private Sub cmdTestTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestTime.Click
        stbRDS.Text = "RDS Data Time TRANSMIT."
        OdesilejCas()
        Module1.Sleep(10)
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    ''' <summary>
    ''' Resends the current RT without advancing NoRT.
    ''' </summary>
    Private Sub ComdRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComdRT.Click
        stbRDS.Text = "RDS Data RT TRANSMIT..."
        OdesilejRT()
        Module1.Sleep(10)
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    Private Sub Help_Click()

        MsgBox("Press F1 for Help", MsgBoxStyle.Information, "EC2005")
    End Sub

    Private Sub mnuCustom_Click()

        Dim MyDialog As New frmPortCustom
        MyDialog.ShowDialog()

    End Sub

    Private Sub mnuExit_Click()

        Me.Close()

    End Sub

    ''' <summary>
    ''' COMSTRING is rebuilt from the shared PortNo after the dialog closes. Str gives a leading
    ''' space for positive numbers, which Trim removes, so 3 becomes "COM3".
    ''' </summary>
    Private Sub mnuPortNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPortNum.Click
        Dim MyDialog As New frmDialogBoxPort

        MyDialog.ShowDialog()

        COMSTRING = "COM" & Trim(Str(PortNo))

    End Sub

    ''' <summary>
    ''' Same as mnuPortNum_Click, but with the other port dialog.
    ''' </summary>
    Private Sub mnuUSBNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUSBNum.Click
        Dim MyDialog As New frmPortCustom

        MyDialog.ShowDialog()

        COMSTRING = "COM" & Trim(Str(PortNo))
    End Sub


    Private Sub mnuShowHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowHelp.Click
        MsgBox("Press F1 for Help !          ", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Sends PS and RT with whatever PS last held, whereas cmdSendEnc_Click first reloads PS from
    ''' txtPscode.
    ''' </summary>
    Private Sub mnuFileSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSend.Click

        OdesilejDoKoderu()

    End Sub


    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        Dim MyAbout As New frmAbout

        MyAbout.ShowDialog()

    End Sub

    ''' <summary>
    ''' Sends the clock when a tick falls in second 0 of a minute. Every tick inside that second
    ''' sends, so the number of sends per minute depends on the timer's interval.
    ''' </summary>
    Private Sub TimerTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTime.Tick

        Dim ActualTime As Date = DateAndTime.Now
        Dim Sek As Byte = Second(ActualTime)

        If Sek = 0 Then
            cmdTestTime_Click(1, e)
        End If

        ' Refreshes the status-bar clock and the RT-to-PS indicator on every tick.
        stbTIME.Text = Date.Now & "  "
        PictureRTintoPS.Visible = RTintoPS
    End Sub


    ' Toolbar button click event

    Private Sub toolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles toolBar.ButtonClick

        ' btnSEND programs the encoder with the whole set and then asks for a restart. btnPrint
        ' opens the print preview.
        If (e.Button Is btnSEND) Then
            cmdSendEnc_Click(0, e)

            MsgBox("RDS Encoder was programmed, restart RDSWorld, please !! (RDS kodér byl naprogramován, restartujte RDSWorld !!)  ", MsgBoxStyle.Information)

        ElseIf (e.Button Is btnPrint) Then
            cmdPrintPreview_Click(0, e)


        ElseIf (e.Button Is btnHELP) Then
            MsgBox("Press F1 for Help !          ", MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Builds the PS and RT byte streams, then writes to the port one byte per WriteFile: four zero
    ''' bytes 5 ms apart, lead byte 173, the 416 PS bytes and the 1664 RT bytes. The progress
    ''' maximum, 32 × 65 = 2080, equals 416 + 1664, one step per data byte.
    ''' </summary>
    Private Sub OdesilejDoKoderu()

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 32 * 65

        ' Each Generuj…Data call reads the array that the Vyplni… call just before it filled, so
        ' these pairs must stay in this order and run before the port is written.
        VyplnPoleGrup()
        GenerujRDSData()
        VyplnPoleGrupTXT()
        GenerujRDSTXTData()

        Dim h As IntPtr
        Dim error9 As Boolean
        Dim NumWritten As Integer
        Dim ByteToSend As Byte
        Dim J As Integer

        ' Setup COM object and assign to handle
        h = (CreateFile(COMSTRING, &H40000000, 0, Nothing, 3, _
                   0, 0))
        ' If handle source failedd

        If h.ToInt32() = -1 Then
            ' CreateFile returned INVALID_HANDLE_VALUE (-1). The port named by COMSTRING, opened
            ' for GENERIC_WRITE (&H40000000) with no sharing and OPEN_EXISTING (3), is absent or
            ' already in use, and nothing is sent.
            MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set state of com port with setttings from mydcb structure
        SetCommState(h, MyDCB)


        ' Every send routine in this class writes four zero bytes, each followed by 5 ms, before
        ' its lead byte.
        For J = 1 To 4

            ByteToSend = 0
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
            Sleep(5)

        Next


        ' The lead byte differs per routine — 173 here, 228 for PS, 183 for time, 196 for RT, and
        ' 146 and 219 for TA0 and TA1 — and is followed by that routine's data.
        ByteToSend = 173
        error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
        Sleep(5)

        ' The 416 PS bytes are written back to back, without pauses.
        For J = 1 To 32 * 13

            ByteToSend = RDSData(J)
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

            ProgressBar1.Value = ProgressBar1.Value + 1
        Next

        For J = 1 To 32 * 13 * 4

            ByteToSend = RDSDataTXT(J)
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

            ProgressBar1.Value = ProgressBar1.Value + 1
        Next


        ' The port was opened without sharing, so this handle must be closed before any other
        ' routine can open it again.
        CloseHandle(h)

        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Builds and sends only the PS stream: lead byte 228, then RDSData(1..416); the progress
    ''' maximum 32 × 13 matches that count.
    ''' </summary>
    Private Sub OdesilejPS()
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 32 * 13

        VyplnPoleGrup()
        GenerujRDSData()

        Dim h As IntPtr
        Dim error9 As Boolean
        Dim NumWritten As Integer
        Dim ByteToSend As Byte
        Dim J As Integer


        ' Setup COM object and assign to handle
        h = (CreateFile(COMSTRING, &H40000000, 0, Nothing, 3, _
                   0, 0))
        ' If handle source failedd

        If h.ToInt32() = -1 Then
            MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set state of com port with setttings from mydcb structure
        SetCommState(h, MyDCB)

        For J = 1 To 4

            ByteToSend = 0
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
            Sleep(5)

        Next

        ByteToSend = 228
        error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
        Sleep(5)

        For J = 1 To 32 * 13

            ByteToSend = RDSData(J)
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

            ProgressBar1.Value = ProgressBar1.Value + 1
        Next


        CloseHandle(h)
        ProgressBar1.Visible = False


    End Sub
    ''' <summary>
    ''' Builds and sends the time group: lead byte 183, then the 104 bytes of RDSDataTime.
    ''' </summary>
    Private Sub OdesilejCas()

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 35 * 3

        VyplnPoleGrupCasu()
        GenerujRDSTimeData()

        Dim h As IntPtr
        Dim error9 As Boolean
        Dim NumWritten As Integer
        Dim ByteToSend As Byte
        Dim J As Integer

        ' Setup COM object and assign to handle
        h = (CreateFile(COMSTRING, &H40000000, 0, Nothing, 3, _
                   0, 0))
        ' If handle source failedd

        If h.ToInt32() = -1 Then
            MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set state of com port with setttings from mydcb structure
        SetCommState(h, MyDCB)

        For J = 1 To 4

            ByteToSend = 0
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
            Sleep(5)

        Next


        ByteToSend = 183
        error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
        Sleep(5)

        For J = 1 To 104

            ByteToSend = RDSDataTime(J)
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

            ProgressBar1.Value = ProgressBar1.Value + 1
        Next

        CloseHandle(h)

        ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Sends the RT stream: lead byte 196, then RDSDataTXT(1..1664), matching the progress maximum
    ''' 32 × 13 × 4.
    ''' </summary>
    Private Sub OdesilejRT()

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 32 * 13 * 4

        ' VyplnPoleGrup pads PS in place, so PS must be at most 8 characters whenever RT is sent.
        VyplnPoleGrup()
        GenerujRDSData()


        VyplnPoleGrupTXT()
        GenerujRDSTXTData()

        Dim h As IntPtr
        Dim error9 As Boolean
        Dim NumWritten As Integer
        Dim ByteToSend As Byte
        Dim J As Integer

        ' Setup COM object and assign to handle
        h = (CreateFile(COMSTRING, &H40000000, 0, Nothing, 3, _
                   0, 0))
        ' If handle source failedd

        If h.ToInt32() = -1 Then
            MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set state of com port with setttings from mydcb structure
        SetCommState(h, MyDCB)

        For J = 1 To 4

            ByteToSend = 0
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
            Sleep(5)

        Next

        ByteToSend = 196
        error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
        Sleep(5)

        For J = 1 To 32 * 13 * 4

            ByteToSend = RDSDataTXT(J)
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

            ProgressBar1.Value = ProgressBar1.Value + 1
        Next

        CloseHandle(h)
        ProgressBar1.Visible = False


    End Sub

    ''' <summary>
    ''' Ends a traffic announcement. Stops TimerTAmax, restarts the PS timer that matches RTintoPS,
    ''' sends lead byte 146 with no data, and then puts PS1 back on air. Form1_Closing and
    ''' TimerTAmax_Tick also call it, so closing the form runs this sequence first.
    ''' </summary>
    Private Sub TA0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA0.Click

        TimerTAmax.Enabled = False


        If RTintoPS = False Then
            TimerPS.Enabled = True
        End If
        If RTintoPS = True Then
            TimerRTPS.Enabled = True
        End If
        PictureSTOP.Visible = False

        stbRDS.Text = "RDS Data TA TRANSMIT...."


        Dim h As IntPtr
        Dim error9 As Boolean
        Dim NumWritten As Integer
        Dim ByteToSend As Byte
        Dim J As Integer

        ' Setup COM object and assign to handle
        h = (CreateFile(COMSTRING, &H40000000, 0, Nothing, 3, _
                   0, 0))
        ' If handle source failedd

        If h.ToInt32() = -1 Then
            MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set state of com port with setttings from mydcb structure
        SetCommState(h, MyDCB)

        For J = 1 To 4

            ByteToSend = 0
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
            Sleep(5)

        Next

        ByteToSend = 146
        error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

        ' The port is closed after a 15 ms pause and before OdesilejPS, which opens it again
        ' itself. A handle left open would make that second CreateFile fail, since sharing is 0.
        Sleep(15)

        CloseHandle(h)
        ' PS1 replaces whatever PS was in use; PS2 alternation or RT pieces resume only on the
        ' next timer tick.
        PS = txtPscode.Text
        txtActualPS.Text = PS
        Call OdesilejPS()
        Module1.Sleep(10)

        stbRDS.Text = "RDS Data Status - IDDLE"

    End Sub

    ''' <summary>
    ''' Starts a traffic announcement. Enables TimerTAmax so the announcement ends on its own, stops
    ''' both PS timers so txtTrafficPS stays on air, sends lead byte 219, and then sends the traffic
    ''' PS.
    ''' </summary>
    Private Sub TA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1.Click
        TimerTAmax.Enabled = True
        PictureSTOP.Visible = True
        TimerRTPS.Enabled = False
        TimerPS.Enabled = False

        stbRDS.Text = "RDS Data TA TRANSMIT..."

        Dim h As IntPtr
        Dim error9 As Boolean
        Dim NumWritten As Integer
        Dim ByteToSend As Byte
        Dim J As Integer

        ' Setup COM object and assign to handle
        h = (CreateFile(COMSTRING, &H40000000, 0, Nothing, 3, _
                   0, 0))
        ' If handle source failedd

        If h.ToInt32() = -1 Then
            MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Set state of com port with setttings from mydcb structure
        SetCommState(h, MyDCB)

        For J = 1 To 4

            ByteToSend = 0
            error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)
            Sleep(5)

        Next

        ByteToSend = 219
        error9 = WriteFile(h, ByteToSend, 1, NumWritten, 0)

        Sleep(15)

        CloseHandle(h)
        PS = txtTrafficPS.Text
        txtActualPS.Text = PS
        Call OdesilejPS()
        Module1.Sleep(10)

        stbRDS.Text = "RDS Data Status - IDDLE"

    End Sub


    ''' <summary>
    ''' Writes label/value pairs with WriteLine, which quotes strings and separates fields with
    ''' commas. NactiParametry reads them back strictly by position, so adding or moving a field
    ''' here needs the same change there.
    ''' </summary>
    Sub UlozParametry()

        Dim IniFile As Integer = FreeFile()

        FileOpen(IniFile, Application.StartupPath + "\MINIRDSWorld.INI", OpenMode.Output)


        WriteLine(IniFile, "Cislo portu", PortNo)
        WriteLine(IniFile, "Parametry portu", ParametryPortu)
        WriteLine(IniFile, "PI code", txtPICode.Text)
        WriteLine(IniFile, "PS1 code", txtPscode.Text)
        WriteLine(IniFile, "PS2 code", txtPS2.Text)
        WriteLine(IniFile, "Traffic PS code", txtTrafficPS.Text)
        WriteLine(IniFile, "Weather PS code", txtWeatherPS.Text)
        WriteLine(IniFile, "PS1/PS2 Auto Alternating", chkPSAlternate.Checked)
        WriteLine(IniFile, "PTY code", txtPTY.Text)
        WriteLine(IniFile, "MS code", txtMS.Text)
        WriteLine(IniFile, "DI code", txtDI.Text)
        WriteLine(IniFile, "TP code", txtTP.Text)
        WriteLine(IniFile, "AF1", txtAF1.Text)
        WriteLine(IniFile, "AF2", txtAF2.Text)
        WriteLine(IniFile, "AF3", txtAF3.Text)
        WriteLine(IniFile, "AF4", txtAF4.Text)
        WriteLine(IniFile, "AF5", txtAF5.Text)
        WriteLine(IniFile, "AF6", txtAF6.Text)
        WriteLine(IniFile, "AF7", txtAF7.Text)
        WriteLine(IniFile, "Name of RT bank", OpenFileDialog1.FileName)

        FileClose(IniFile)

    End Sub


    ''' <summary>
    ''' Reads the INI file written by UlozParametry, discarding each label into Res1 and assigning
    ''' the value that follows it. Any error, such as a missing file, too few fields or an
    ''' unconvertible value, jumps to Error1, which keeps the values already assigned, resets PortNo
    ''' to 1 and raises FirstStart.
    ''' </summary>
    Sub NactiParametry()

        Dim IniFile As Integer = FreeFile()
        Dim Res1 As String
        Dim Res2 As String
        Dim Res3 As Boolean
        ' These defaults apply when the file cannot be read. On an error, fields read before it
        ' keep their file values, and PortNo is forced back to 1 at Error1.
        PortNo = 1
        ParametryPortu = "4800,N,8,1"

        On Error GoTo Error1

        FileOpen(IniFile, Application.StartupPath + "\MINIRDSWorld.INI", OpenMode.Input)
        Input(IniFile, Res1)
        ' Input converts the field to PortNo's Byte type; a value that does not fit raises an
        ' error and ends at Error1.
        Input(IniFile, PortNo)

        Input(IniFile, Res1)
        Input(IniFile, ParametryPortu)

        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtPICode.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtPscode.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtPS2.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtTrafficPS.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtWeatherPS.Text = Res2

        Input(IniFile, Res1)
        ' Reads the Boolean written from chkPSAlternate.Checked. Assigning Checked fires
        ' chkPSAlternate_CheckedChanged whenever the value changes.
        Input(IniFile, Res3)
        chkPSAlternate.Checked = Res3
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtPTY.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtMS.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtDI.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtTP.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF1.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF2.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF3.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF4.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF5.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF6.Text = Res2
        Input(IniFile, Res1)
        Input(IniFile, Res2)
        txtAF7.Text = Res2

        Input(IniFile, Res1)
        Input(IniFile, Res2)
        ' The RT bank file name, which Form1_Load then loads through CtiBanku.
        OpenFileDialog1.FileName = Res2

        FileClose(IniFile)


        Exit Sub
' Reached on any error above, including the missing file on a first run.
Error1:
        FileClose(IniFile)
        PortNo = 1
        FirstStart = True
    End Sub

    ''' <summary>
    ''' Writes a readable parameter list, with TAB(25) moving each value to column 25.
    ''' OpenMode.Output overwrites the file on each export.
    ''' </summary>
    Sub UlozActual()

        Dim ExportFile As Integer = FreeFile()

        FileOpen(ExportFile, "C:\EC2005Param.TXT", OpenMode.Output)


        WriteLine(ExportFile, "Melrodex Audio EC 2005 RDS Encoder Parameters List")
        WriteLine(ExportFile, "Port Number", TAB(25), PortNo)
        ' Port numbers above 2 add one extra note line.
        If PortNo > 2 Then
            WriteLine(ExportFile, "(Probably Melrodex USB->RS232 Driver Installed in System)")
        End If
        WriteLine(ExportFile, "Port Parameters", TAB(25), ParametryPortu)
        WriteLine(ExportFile, "PS Code", TAB(25), txtPscode.Text)
        WriteLine(ExportFile, "PI code", TAB(25), txtPICode.Text)
        WriteLine(ExportFile, "PTY code", TAB(25), txtPTY.Text)
        WriteLine(ExportFile, "MS code", TAB(25), txtMS.Text)
        WriteLine(ExportFile, "DI code", TAB(25), txtDI.Text)
        WriteLine(ExportFile, "TP code", TAB(25), txtTP.Text)
        WriteLine(ExportFile, "PS2 code", TAB(25), txtPS2.Text)
        WriteLine(ExportFile, "AF1 ", TAB(25), txtAF1.Text)
        WriteLine(ExportFile, "AF2 ", TAB(25), txtAF2.Text)
        WriteLine(ExportFile, "AF3 ", TAB(25), txtAF3.Text)
        WriteLine(ExportFile, "AF4 ", TAB(25), txtAF4.Text)
        WriteLine(ExportFile, "AF5 ", TAB(25), txtAF5.Text)
        WriteLine(ExportFile, "AF6 ", TAB(25), txtAF6.Text)
        WriteLine(ExportFile, "AF7 ", TAB(25), txtAF7.Text)
        WriteLine(ExportFile, "Text TA0", TAB(25), txtTA0.Text)
        WriteLine(ExportFile, "Text TA1", TAB(25), txtTA1.Text)

        FileClose(ExportFile)

    End Sub

    Private Sub cmdParaExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParaExport.Click

        stbRDS.Text = "RDS Data Exporting....."
        MsgBox("Parameters will be Exported to C:\EC2005Param.txt          ", MsgBoxStyle.Information)
        UlozActual()
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    ''' <summary>
    ''' Checks that characters 1–2 are digits and that the value is 0–31. Mid beyond the text
    ''' returns "", and InStr finds "" at position 1, so one-digit and empty entries pass the
    ''' character test; an empty entry then passes the range test because Val("") is 0. Example:
    ''' "3a" fails on character 2, and "40" fails the range.
    ''' </summary>
    Private Sub txtPTY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTY.Leave

        Dim KL As String

        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789"
        Konecne = True
        For I = 1 To 2
            ' Boolean And Integer is a bitwise And of True (-1) or False (0) with the position
            ' found, so Konecne stays non-zero only while every checked character was found. The
            ' PI, MS, DI, TP and AF validators use the same idiom.
            Konecne = Konecne And InStr(1, KL, Mid(txtPTY.Text, I, 1), CompareMethod.Text)
        Next

        If Konecne = False Then
            MsgBox("Invalid PTY code  ", MsgBoxStyle.Exclamation)
            chyba = True
            txtPTY.Focus()
        End If

        ' Both checks always run, so one entry can raise two messages; "-5", for example, fails on
        ' its first character and on the range.
        If Val(txtPTY.Text) < 0 Or Val(txtPTY.Text) > 31 Then
            MsgBox("Invalid PTY code  ", MsgBoxStyle.Exclamation)
            chyba = True
            txtPTY.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Accepts exactly four hexadecimal characters; CompareMethod.Text lets a–f count as A–F.
    ''' Example: "c201" passes, and "C20" fails on length.
    ''' </summary>
    Private Sub txtPICode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPICode.Leave

        Dim KL As String

        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789ABCDEF"
        ' The length test comes first, so an empty or short code fails even though the character
        ' checks would pass on "".
        Konecne = Len(txtPICode.Text) = 4
        For I = 1 To 4
            Konecne = Konecne And InStr(1, KL, Mid(txtPICode.Text, I, 1), CompareMethod.Text)
        Next

        If Konecne = False Then
            MsgBox("Invalid PI code  ", MsgBoxStyle.Exclamation)
            chyba = True
            txtPICode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the first character is checked as a digit, and the value must be 0 or 1. An empty entry
    ''' passes both tests because Val("") is 0.
    ''' </summary>
    Private Sub txtMS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMS.Leave

        Dim KL As String

        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789"
        Konecne = True
        For I = 1 To 1
            Konecne = Konecne And InStr(1, KL, Mid(txtMS.Text, I, 1), CompareMethod.Text)
        Next

        If Konecne = False Then
            MsgBox("Invalid MS switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtMS.Focus()
        End If

        If Val(txtMS.Text) < 0 Or Val(txtMS.Text) > 1 Then
            MsgBox("Invalid MS switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtMS.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same tests as txtMS_Leave, applied to DI.
    ''' </summary>
    Private Sub txtDI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDI.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789"
        Konecne = True
        For I = 1 To 1
            Konecne = Konecne And InStr(1, KL, Mid(txtDI.Text, I, 1), CompareMethod.Text)
        Next

        If Konecne = False Then
            MsgBox("Invalid DI switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtDI.Focus()
        End If

        If Val(txtDI.Text) < 0 Or Val(txtDI.Text) > 1 Then
            MsgBox("Invalid DI switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtDI.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Same tests as txtMS_Leave, applied to TP.
    ''' </summary>
    Private Sub txtTP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTP.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789"
        Konecne = True
        For I = 1 To 1
            Konecne = Konecne And InStr(1, KL, Mid(txtTP.Text, I, 1), CompareMethod.Text)
        Next

        If Konecne = False Then
            MsgBox("Invalid TP code   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtTP.Focus()
        End If

        If Val(txtTP.Text) < 0 Or Val(txtTP.Text) > 1 Then
            MsgBox("Invalid TP code   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtTP.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Allows the first five characters to be digits and ".", or the box to be empty. The value
    ''' must be 87.5–108, or 0. Characters past the fifth are not checked, and Val stops at the
    ''' first invalid one, so "98.50x" passes and reads as 98.5.
    ''' </summary>
    Private Sub txtAF1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF1.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
            Konecne = True
            For I = 1 To 5
                Konecne = Konecne And InStr(1, KL, Mid(txtAF1.Text, I, 1), CompareMethod.Text)
            Next
            ' An empty box is valid; VyplnPoleGrup does not count it as an AF.
            Konecne = Konecne Or (txtAF1.Text = "")
            If Konecne = False Then
                MsgBox("Invalid AF1, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF1.Focus()
            End If

            ' A value of 0 is exempt from the range, so "0" or "." (which Val reads as 0) is
            ' accepted.
            If (Val(txtAF1.Text) < 87.5 Or Val(txtAF1.Text) > 108) And Val(txtAF1.Text) <> 0 Then
                MsgBox("Invalid AF1, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF1.Focus()
            End If
    End Sub

    ''' <summary>
    ''' Same rules as txtAF1_Leave.
    ''' </summary>
    Private Sub txtAF2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF2.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
            Konecne = True
            For I = 1 To 5
                Konecne = Konecne And InStr(1, KL, Mid(txtAF2.Text, I, 1), CompareMethod.Text)
            Next
            Konecne = Konecne Or (txtAF2.Text = "")
            If Konecne = False Then
                MsgBox("Invalid AF2, input NUMBERS Please (. as decimal separator) !   ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF2.Focus()
            End If

            If (Val(txtAF2.Text) < 87.5 Or Val(txtAF2.Text) > 108) And Val(txtAF2.Text) <> 0 Then
                MsgBox("Invalid AF2, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF2.Focus()
            End If

    End Sub

    ''' <summary>
    ''' Same rules as txtAF1_Leave.
    ''' </summary>
    Private Sub txtAF3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF3.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
            Konecne = True
            For I = 1 To 5
                Konecne = Konecne And InStr(1, KL, Mid(txtAF3.Text, I, 1), CompareMethod.Text)
            Next
            Konecne = Konecne Or (txtAF3.Text = "")
            If Konecne = False Then
                MsgBox("Invalid AF3, input NUMBERS Please (. as decimal separator) !   ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF3.Focus()
            End If

            If (Val(txtAF3.Text) < 87.5 Or Val(txtAF3.Text) > 108) And Val(txtAF3.Text) <> 0 Then
                MsgBox("Invalid AF3, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF3.Focus()
            End If

    End Sub

    ''' <summary>
    ''' Same rules as txtAF1_Leave.
    ''' </summary>
    Private Sub txtAF4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF4.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
            Konecne = True
            For I = 1 To 5
                Konecne = Konecne And InStr(1, KL, Mid(txtAF4.Text, I, 1), CompareMethod.Text)
            Next
            Konecne = Konecne Or (txtAF4.Text = "")
            If Konecne = False Then
                MsgBox("Invalid AF4, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF4.Focus()
            End If

            If (Val(txtAF4.Text) < 87.5 Or Val(txtAF4.Text) > 108) And Val(txtAF4.Text) <> 0 Then
                MsgBox("Invalid AF4, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF4.Focus()
            End If
    End Sub

    ''' <summary>
    ''' Same rules as txtAF1_Leave.
    ''' </summary>
    Private Sub txtAF5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF5.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
            Konecne = True
            For I = 1 To 5
                Konecne = Konecne And InStr(1, KL, Mid(txtAF5.Text, I, 1), CompareMethod.Text)
            Next
            Konecne = Konecne Or (txtAF5.Text = "")
            If Konecne = False Then
                MsgBox("Invalid AF5, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF5.Focus()
            End If

            If (Val(txtAF5.Text) < 87.5 Or Val(txtAF5.Text) > 108) And Val(txtAF5.Text) <> 0 Then
                MsgBox("Invalid AF5, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF5.Focus()
            End If

    End Sub

    ''' <summary>
    ''' Same rules as txtAF1_Leave.
    ''' </summary>
    Private Sub txtAF6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF6.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
            Konecne = True
            For I = 1 To 5
                Konecne = Konecne And InStr(1, KL, Mid(txtAF6.Text, I, 1), CompareMethod.Text)
            Next
            Konecne = Konecne Or (txtAF6.Text = "")

            If Konecne = False Then
                MsgBox("Invalid AF6, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF6.Focus()
            End If

            If (Val(txtAF6.Text) < 87.5 Or Val(txtAF6.Text) > 108) And Val(txtAF6.Text) <> 0 Then
                MsgBox("Invalid AF6, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
                chyba = True
                txtAF6.Focus()
            End If

    End Sub


    ''' <summary>
    ''' Same rules as txtAF1_Leave.
    ''' </summary>
    Private Sub txtAF7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF7.Leave

        Dim KL As String
        Dim I As Byte
        Dim Konecne As Boolean
        KL = "0123456789."
        Konecne = True
        For I = 1 To 5
            Konecne = Konecne And InStr(1, KL, Mid(txtAF7.Text, I, 1), CompareMethod.Text)
        Next
        Konecne = Konecne Or (txtAF7.Text = "")
        If Konecne = False Then
            MsgBox("Invalid AF7, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
            chyba = True
            txtAF7.Focus()
        End If

        If (Val(txtAF7.Text) < 87.5 Or Val(txtAF7.Text) > 108) And Val(txtAF7.Text) <> 0 Then
            MsgBox("Invalid AF7, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            txtAF7.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Start-up order matters. Settings are loaded first, then the check table k and offset words
    ''' A–D, then MyDCB and COMSTRING. Only after that can TimerRT_Tick send the first RT line,
    ''' because every send builds blocks through PocitejBlok and opens the port with MyDCB.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MySplash = New frmSplash
        MySplash.Show()
        ' Set before NactiParametry, so a failed read still leaves a usable port number.
        PortNo = 1

        NactiParametry()

        HelpProvider1.HelpNamespace = "MINIRDSWorld.htm"

        k(0) = &H1B9
        k(1) = &H372
        k(2) = &H35D
        k(3) = &H303
        k(4) = &H3BF
        k(5) = &H2C7
        k(6) = &H37
        k(7) = &H6E
        k(8) = &HDC
        k(9) = &H1B8
        k(10) = &H370
        k(11) = &H359
        k(12) = &H30B
        k(13) = &H3AF
        k(14) = &H2E7
        k(15) = &H77

        A = &HFC
        B = &H198
        C = &H168
        D = &H1B4

        ProgressBar1.Visible = False


        ' The Win32 DCB must report its own size in DCBlength.
        MyDCB.DCBlength = 28 'Length of the structure is 28 bytes

        ' Fixed at 4800 baud, no parity, 8 data bits and 1 stop bit, the same as the default
        ' ParametryPortu string.
        MyDCB.BaudRate = 4800    ' Baudrate is 4800

        ' 1-bit bitfield flags for RS 232
        ' set them all to 0 start with
        MyDCB.fBitFields = 0

        MyDCB.Parity = dcbParity.NOPARITY

        ' 8 bytes per transmission increments
        MyDCB.ByteSize = 8

        ' Stop bits equals 1
        MyDCB.StopBits = dcbStopBits.ONESTOPBIT

        ' COMSTRING must exist before the first send below.
        COMSTRING = "COM" & Trim(Str(PortNo))

        ' From here on, any runtime error in Form1_Load is skipped and execution goes on with the
        ' next statement, so a failed bank load or send does not stop start-up.
        On Error Resume Next
        CtiBanku(OpenFileDialog1.FileName)

        txtActualPS.Text = txtPscode.Text

        ' On first start, TimerRT, TimerRTPS and TimerTime are stopped, and mnuSetRDSParam_Click
        ' also stops TimerPS and unlocks the parameter fields.
        If FirstStart = True Then
            Dim MyFirstStart = New frmFirstStart
            MyFirstStart.ShowDialog()
            TimerRT.Enabled = False
            TimerRTPS.Enabled = False
            TimerTime.Enabled = False
            mnuSetRDSParam_Click(1, e)
        End If

        If FirstStart = False Then
            ' Sends the first bank line at once, rather than waiting for TimerRT's first tick.
            TimerRT_Tick(1, e)
        End If

        Sleep(10)

        MySplash.Hide()
        ' The TA buttons are hidden when TP is 0; the text is compared with 0 as a number.
        If txtTP.Text = 0 Then
            TA1.Visible = False
            TA0.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Ends any traffic announcement on the encoder before saving. The save still runs if TA0_Click
    ''' could not open the port, since that only exits TA0_Click.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        TA0_Click(1, e)
        UlozParametry()

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim myFont As New Font("courier new", 15)
        Dim myFont2 As New Font("courier new", 12)
        NapisRadek(1, "Melrodex Audio EC 2005 RDS Encoder Parameters List", e, myFont)
        NapisRadek(2, "________________________________________________", e, myFont)
        NapisRadek(4, "Port Number          " + Str(PortNo), e, myFont)
        If PortNo > 2 Then NapisRadek(5, "(Probably Melrodex USB->RS232 Driver Installed)", e, myFont)
        NapisRadek(6, "Port Parameters       " + ParametryPortu, e, myFont)
        NapisRadek(7, "PS Code               " + txtPscode.Text, e, myFont)
        NapisRadek(8, "PS2 Code              " + txtPS2.Text, e, myFont)
        NapisRadek(9, "Traffic PS Code       " + txtTrafficPS.Text, e, myFont)
        NapisRadek(10, "Weather PS Code       " + txtWeatherPS.Text, e, myFont)
        NapisRadek(11, "PS1/2 Alternating     " + chkPSAlternate.Checked.ToString, e, myFont)
        NapisRadek(12, "PI code               " + txtPICode.Text, e, myFont)
        NapisRadek(13, "PTY code              " + txtPTY.Text, e, myFont)
        NapisRadek(14, "MS code               " + txtMS.Text, e, myFont)
        NapisRadek(15, "DI code               " + txtDI.Text, e, myFont)
        NapisRadek(16, "TP code               " + txtTP.Text, e, myFont)
        NapisRadek(17, "PS2 code              " + txtPS2.Text, e, myFont)
        NapisRadek(18, "AF1                   " + txtAF1.Text, e, myFont)
        NapisRadek(19, "AF2                   " + txtAF2.Text, e, myFont)
        NapisRadek(20, "AF3                   " + txtAF3.Text, e, myFont)
        NapisRadek(21, "AF4                   " + txtAF4.Text, e, myFont)
        NapisRadek(22, "AF5                   " + txtAF5.Text, e, myFont)
        NapisRadek(23, "AF6                   " + txtAF6.Text, e, myFont)
        NapisRadek(24, "AF7                   " + txtAF7.Text, e, myFont)
        NapisRadek(25, "Last used RT bank Name", e, myFont)
        ' Row 33 is multiplied by the height of the 12-point font, about 0.8 of the 15-point
        ' height, so it lands near 33 × 0.8 = 26.4 rows of the larger font, just below row 25.
        NapisRadek(33, OpenFileDialog1.FileName, e, myFont2)


    End Sub

    ''' <summary>
    ''' The y position is the 50-unit top margin plus the row index times the font's line height; x
    ''' is a fixed 70-unit margin. Example: row 4 with a line height of 20 draws at y = 50 + 80 =
    ''' 130.
    ''' </summary>
    Private Sub NapisRadek(ByVal count As Integer, ByVal Retezec As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal printfont As System.Drawing.Font)

        Dim M1 As Single = 70 ' Margin shift on left
        Dim M2 As Single = 50 ' Margin shift on top

        Dim leftmargin As Single = M1
        Dim topmargin As Single = M2
        Dim yPos As Single = topmargin + (count * printfont.GetHeight(e.Graphics))
        e.Graphics.DrawString(Retezec, printfont, Brushes.Black, leftmargin, yPos)

    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        stbRDS.Text = "RDS Data Preview......."
        ' Any exception raised while the preview dialog is created or shown is displayed in full
        ' in a message box.
        Try
            Dim pdPreview As New PrintPreviewDialog

            pdPreview.Document = PrintDocument1
            pdPreview.Size = New Size(400, 329)
            pdPreview.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        stbRDS.Text = "RDS Data Status - IDDLE"

    End Sub

    Private Sub cmdParaPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParaPrint.Click

        stbRDS.Text = "RDS Data Print........."


        Dim pdialog As New PrintDialog
        Dim yesorno As DialogResult

        pdialog.Document = PrintDocument1
        yesorno = pdialog.ShowDialog()
        ' StandardPrintController prints without the progress dialog that Windows Forms shows by
        ' default; it is set before Print is called.
        PrintDocument1.PrintController = New StandardPrintController

        'If yesorno the user wants to print,call the Print method
        If yesorno = DialogResult.OK Then
            PrintDocument1.Print()
        Else
            stbRDS.Text = "RDS Data Status - IDDLE"
            Exit Sub
        End If
        stbRDS.Text = "RDS Data Status - IDDLE"


    End Sub

    Private Sub LinkMelrodex_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMelrodex.LinkClicked

        LinkMelrodex.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.rds-encoder-updates.example/updates.html")

    End Sub

    ''' <summary>
    ''' Does nothing unless alternation is checked; otherwise each tick flips PS12 and sends the
    ''' other PS.
    ''' </summary>
    Private Sub TimerPS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPS.Tick
        If chkPSAlternate.Checked Then


            PS12 = Not PS12
            If PS12 = True Then
                PS = txtPscode.Text
            Else
                PS = txtPS2.Text
            End If

            txtActualPS.Text = PS
            stbRDS.Text = "RDS Data PS TRANSMIT..."
            OdesilejPS()
            stbRDS.Text = "RDS Data Status - IDDLE"
        End If

    End Sub

    Private Sub chkPSAlternate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPSAlternate.CheckedChanged


        PicturePS.Visible = True
        ' Unchecking resends PS1 at once, so the encoder does not stay on whichever PS alternation
        ' sent last.
        If chkPSAlternate.Checked = False Then
            PS = txtPscode.Text
            PicturePS.Visible = False
            txtActualPS.Text = PS
            Sleep(10)
            OdesilejPS()
        End If

    End Sub

    Private Sub btnNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormal.Click
        'This puts automatically the Text PS into the PS mode, it stops the PS2 alternating, if running
        RTintoPS = False
        ' Stopping TimerRTPS ends the RT-piece display; the restarted TimerPS then alternates only
        ' if chkPSAlternate is checked.
        TimerRTPS.Enabled = False
        PS = txtPscode.Text
        stbRDS.Text = "RDS Data PS TRANSMIT..."
        OdesilejPS()
        Sleep(10)
        txtActualPS.Text = PS
        stbRDS.Text = "RDS Data Status - IDDLE"
        TimerPS.Enabled = True
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        noteProcess.Start()

    End Sub

    Private Sub btnOpenBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenBank.Click
        ' NforPS and NoRT are reset so the new bank starts at its first line and first PS piece.
        NforPS = 1
        NoRT = 0
        OpenFileDialog1.Filter = "Text files (*.txt) |*.txt"
        OpenFileDialog1.ShowDialog()
        ' A cancelled dialog leaves FileName unchanged, so only an empty name stops here;
        ' otherwise the named file is reloaded.
        If OpenFileDialog1.FileName = "" Then Exit Sub
        CtiBanku(OpenFileDialog1.FileName)
        PictureInstantText.Visible = False
        TimerRT_Tick(1, e)
    End Sub

    ''' <summary>
    ''' Loads a text file into TextBoxBankRT, one bank line per non-empty file line. Any error is
    ''' swallowed, and Finally closes the file number. If FileOpen fails, the box keeps its old
    ''' text, because it is cleared only after the open succeeds.
    ''' </summary>
    Private Sub CtiBanku(ByVal Jmeno As String)

        Dim Line As String
        Dim BankFile As Integer = FreeFile()
        Try
            ' Open file. 
            FileOpen(BankFile, Jmeno, OpenMode.Input)
            TextBoxBankRT.Text = ""

            ' Loop until end of file <CTRL Z>. 
            Do While Not EOF(BankFile)
                Line = LineInput(BankFile)
                ' Read data into a control. 
                If Line <> "" Then
                    ' vbCrLf is added whenever more input remains, even if only empty lines
                    ' remain. Lines can then end with an empty entry, which TimerRT_Tick sends as
                    ' a blank RT.
                    If Not EOF(BankFile) Then
                        ' Append data if not at end of file. 
                        Line = Line + vbCrLf
                    End If
                    TextBoxBankRT.Text = TextBoxBankRT.Text + Line
                End If
            Loop
        Catch
            ' If file does not exist, just pass
            ' Leave the data as is.
        Finally
            FileClose(BankFile)
            ' Close file whether we encountered error or not.
        End Try


    End Sub

    Private Sub TimerRT_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRT.Tick
        ' Sends bank line NoRT, cut to 64 characters, with accents removed. NoRT then points at
        ' the next line and wraps to 0 after the last one.
        ' An empty bank has no line to send.
        If UBound(TextBoxBankRT.Lines) < 0 Then Exit Sub
        ' RemoveDiacriticMarks maps each character to exactly one character, so the 64-character
        ' cut made first still holds after it.
        RT = RemoveDiacriticMarks(Strings.Left(TextBoxBankRT.Lines(NoRT), 64))

        NoRT = NoRT + 1
        NforPS = 1
        If NoRT > UBound(TextBoxBankRT.Lines) Then NoRT = 0

        txtActualRT.Text = RT
        stbRDS.Text = "RDS Data RT TRANSMIT..."
        OdesilejRT()
        Sleep(10)
        stbRDS.Text = "RDS Data Status - IDDLE"

    End Sub

    ''' <summary>
    ''' Stops TimerRT so the bank does not replace the instant text until btnStopInstantRT is
    ''' pressed. This text gets no 64-character cut, so it must stay within 64 characters for
    ''' VyplnPoleGrupTXT.
    ''' </summary>
    Private Sub btnInstantRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstantRT.Click
        NforPS = 1
        PictureInstantText.Visible = True
        TimerRT.Enabled = False
        RT = RemoveDiacriticMarks(txtInstantRT.Text)
        txtActualRT.Text = RT
        stbRDS.Text = "RDS Data RT TRANSMIT..."
        OdesilejRT()
        Sleep(10)
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    ''' <summary>
    ''' Resumes the bank by sending the next bank line at once and then restarting TimerRT.
    ''' </summary>
    Private Sub btnStopInstantRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopInstantRT.Click
        NforPS = 1
        PictureInstantText.Visible = False
        TimerRT_Tick(1, e)
        Sleep(10)
        TimerRT.Enabled = True
    End Sub

    ''' <summary>
    ''' Stops the PS, RT-piece and RT timers and unlocks the parameter fields; btnSEND then programs
    ''' the encoder with the new values.
    ''' </summary>
    Private Sub mnuSetRDSParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetRDSParam.Click
        TimerPS.Enabled = False
        TimerRTPS.Enabled = False
        TimerRT.Enabled = False
        lblRDSPara.Text = "Set RDS Data, program Encoder, then Restart RDSWorld"
        btnSEND.Visible = True
        txtPICode.ReadOnly = False
        txtPTY.ReadOnly = False
        txtTP.ReadOnly = False
        txtPscode.ReadOnly = False
        txtPS2.ReadOnly = False
        chkPSAlternate.Enabled = True
        txtTrafficPS.ReadOnly = False
        txtWeatherPS.ReadOnly = False
        txtAF1.ReadOnly = False
        txtAF2.ReadOnly = False
        txtAF3.ReadOnly = False
        txtAF4.ReadOnly = False
        txtAF5.ReadOnly = False
        txtAF6.ReadOnly = False
        txtAF7.ReadOnly = False
        MsgBox("Set RDS Parameters, program Encoder, then restart RDSWorld (Nastavte RDS parametry, naprogramujte kodér, pak restartujte RDSWorld)  ", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Cuts text into 8-character pieces for showing RT as PS. It splits at spaces, shortens or
    ''' splits long words, packs words into pieces of at most 8 characters and centres each piece.
    ''' The result length is a multiple of 8; blank input comes back unchanged. Example: "HELLO BIG
    ''' WORLD" gives " HELLO  ", "  BIG   " and " WORLD  ", 24 characters in all.
    ''' </summary>
    Private Function UpravujOsmice(ByVal Zdroj As String)

        Dim PozicePoStart, JakDaleko As Integer

        ' Blank input is returned as it is, so TimerRTPS_Tick finds no piece to send.
        If Len(Trim(Zdroj)) = 0 Then UpravujOsmice = Zdroj : Exit Function

        ' The added trailing space makes the loop below also close off the last word.
        Zdroj = Trim(Zdroj) + " "
        Dim P(32) As String
        ' This local C counts words and hides the offset word C passed by GenerujGrupu elsewhere
        ' in the class.
        Dim C, LC As Byte
        Dim Y As Byte


        LC = 1

        For PozicePoStart = 1 To Len(Zdroj)

            If Mid(Zdroj, PozicePoStart, 1) = " " Then
                P(C) = Trim(Mid(Zdroj, LC, PozicePoStart - LC))
                ' LC moves to the space itself, so the next slice starts with that space, which
                ' Trim then removes.
                LC = PozicePoStart
                If P(C) <> "" Then
                    ' Words of 9–12 characters are cut to 8 and longer ones to 16, so only words
                    ' of 13–16 characters are left for splitting below. Example: "BROADCAST" (9)
                    ' becomes "BROADCAS".
                    If Len(P(C)) > 16 Then P(C) = Strings.Left(P(C), 16)
                    If Len(P(C)) > 8 And Len(P(C)) < 13 Then P(C) = Strings.Left(P(C), 8)
                    C = C + 1
                End If
            End If

        Next


        'zde overím délku slov, pokud jsou delší než 8 znaků, rozseknu je na 2

        Y = C

        ' Working from the last word back means an insertion only shifts words already examined.
        ' Each word of 13–16 characters becomes its first 8 characters plus the rest, so 14
        ' characters give 8 + 6.
        For PozicePoStart = Y - 1 To 0 Step -1

            If Len(P(PozicePoStart)) > 8 Then
                C = C + 1
                For JakDaleko = C To PozicePoStart + 1 Step -1
                    P(JakDaleko) = P(JakDaleko - 1)
                Next
                P(PozicePoStart + 1) = Mid(P(PozicePoStart), 9)
                P(PozicePoStart) = Strings.Left(P(PozicePoStart), 8)
            End If

        Next


        Dim Z As Integer
        Dim SS(15), EW As String

        Z = 0
        PozicePoStart = 0
        ' Packs words into SS pieces. A word joins the current piece while the piece plus the word
        ' stays under 9 characters, counting the space appended after each word. Every word is at
        ' most 8 characters by now, so each outer pass places at least one word. Example: "HELLO "
        ' plus "BIG" is 9 characters, so BIG starts the next piece.
        Do While P(Z) > ""

            ' Once the words run out, P(Z) is empty and this loop only appends spaces until the
            ' piece reaches 9 characters or Z reaches 32; the trimming below removes them.
            Do While Len(SS(PozicePoStart) & P(Z)) < 9 And Z < 32

                SS(PozicePoStart) = SS(PozicePoStart) & P(Z) & " "
                Z = Z + 1

            Loop
            PozicePoStart = PozicePoStart + 1

        Loop

        EW = ""

        PozicePoStart = 0
        ' Centres each piece with Int((8 − length) / 2) spaces in front and the rest behind.
        ' Example: "RADIO" (5) gets 1 space before it and 2 after.
        Do Until Trim(SS(PozicePoStart)) = ""
            SS(PozicePoStart) = Trim(SS(PozicePoStart))
            Z = 8 - Len(SS(PozicePoStart))
            SS(PozicePoStart) = Space(Int(Z / 2)) + SS(PozicePoStart)
            SS(PozicePoStart) = SS(PozicePoStart) + Space(8 - Len(SS(PozicePoStart)))
            EW = EW + SS(PozicePoStart)
            PozicePoStart = PozicePoStart + 1
        Loop

        UpravujOsmice = EW

    End Function


    ''' <summary>
    ''' Replaces each accented letter found in strDm with the letter at the same position in the
    ''' replacement string; every other character passes through, so the output is as long as the
    ''' input. InStr's default binary compare keeps upper and lower case apart, which is why both
    ''' cases are listed. Example: "ř" is at position 12 of strDm and becomes "r".
    ''' </summary>
    Public Function RemoveDiacriticMarks(ByVal strMy) As String

        Dim strDm
        Dim i
        Dim varCheck
        Dim varMatch
        Dim strRetval

        strDm = "áéěíóúůýžščřďťňŽŠČŘĎŤŇÁÉĚÍÓÚŮÝ"
        ' The function name holds the replacement letters until the result is assigned at the end.
        ' Both strings are 30 characters long and must keep the same order.
        RemoveDiacriticMarks = "aeeiouuyzscrdtnZSCRDTNAEEIOUUY"
        For i = 1 To Len(strMy)
            varMatch = Mid(strMy, i, 1)
            varCheck = InStr(1, strDm, varMatch)
            If varCheck Then
                strRetval = strRetval & Mid(RemoveDiacriticMarks, varCheck, 1)
            Else
                strRetval = strRetval & varMatch
            End If
        Next
        ' With empty input strRetval is never assigned and Nothing is returned; Len, Trim and
        ' string concatenation treat it as empty.
        RemoveDiacriticMarks = strRetval

    End Function

    Private Sub btnRTPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTPS.Click
        'This buton puts automatically RT to PS1
        RTintoPS = True
        TimerPS.Enabled = False
        ' Stopping TimerPS keeps PS1/PS2 alternation from overwriting the RT pieces, and NforPS 1
        ' starts with the first piece.
        TimerRTPS.Enabled = True
        NforPS = 1
    End Sub

    Private Sub TimerRTPS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRTPS.Tick

        ' Recomputed from the current RT on every tick, so a new RT is picked up on the next tick.
        Dim Osmice As String = UpravujOsmice(RT)

        ' Sends the next non-blank 8-character piece. After the last piece NforPS wraps to 1; with
        ' 16 characters it alternates between 1 and 2. Callers reset NforPS to 1 when RT changes,
        ' so new text starts at its first piece.
        ' A blank RT has no such piece, so nothing is sent.
        If Trim(Osmice) = "" Then Exit Sub
        Do
            PS = Mid(Osmice, NforPS * 8 - 7, 8)
            ' Int(Len / 8) is the number of pieces. Example: 24 characters give 3 pieces, and
            ' NforPS runs 1, 2, 3, 1 …
            NforPS = IIf(NforPS >= Int(Len(Osmice) / 8), 1, NforPS + 1)
        Loop Until Trim(PS) <> ""

        txtActualPS.Text = PS
        stbRDS.Text = "RDS Data PS TRANSMIT..."
        OdesilejPS()
        stbRDS.Text = "RDS Data Status - IDDLE"
        Sleep(10)
    End Sub

    Private Sub mnuTA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTA1.Click
        TA1_Click(1, e)
    End Sub

    Private Sub mnuTA0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTA0.Click
        TA0_Click(1, e)
    End Sub

    ''' <summary>
    ''' Ends a traffic announcement automatically when the timer fires; TA1_Click starts this timer
    ''' and TA0_Click stops it.
    ''' </summary>
    Private Sub TimerTAmax_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTAmax.Tick
        TA0_Click(1, e)
    End Sub
End Class
