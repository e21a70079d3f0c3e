Module Module1
    Public Const maxdata As Short = 1024
    Public MODAPD As Boolean
    Public APCMOD As Integer
    Public R1 As Boolean
    Public hexdec As Boolean
    Public holdV As Byte
    Public countupdate As Integer
    Public Const FailureCode As Byte = &HFA
    ''' <summary>
    ''' Valid indices run from 0 to maxdata - 1, which is 1023.
    ''' </summary>
    Public ReadData(maxdata - 1) As Byte
    Public ReadOnce As Boolean
    Public TimerVar As Integer
    Public VVidValP As Double
    Public IVidValP As Double
    Public VTXValP As Double
    Public ITXValP As Double
    Public VPINValP As Double
    Public VRXValP As Double
    Public IRXValP As Double
    Public RefValP As Double
    Public VMONIC As Byte
    Public IMONIC As Byte
    '=====================================
    'Internal HID API Emulator VB Commands
    '=====================================
    Public Const nullcmd As Byte = 0
    ' !! This is a command byte to the Emulator. It is used internally
    ' !! by the programmer and is NOT sent by the emulator over USB.

    Public Const donebyte As Byte = &HDD
    ' Internal API Byte indicating that the Byte Read was successful.
    Public Const pass As Byte = &HDD
    ' Internal API Byte indicating that the Byte Read was successful.
    Public Const fail As Byte = FailureCode
    ' Internal API Byte indicating that the Byte Read was NOT successful.

    Public Const doacknowledge As Byte = 1
    Public Const dodone As Byte = 2

    '============================
    'Internal TWI API VB Commands
    '============================
    Public Const dotwstart As Byte = 32
    Public Const dotwstop As Byte = 33
    Public Const dotwack As Byte = 34
    Public Const dotwnack As Byte = 35
    Public Const dotwtx8 As Byte = 36
    Public Const dotwrx8 As Byte = 37
    Public Const dotwpacketread As Byte = 38
    Public Const dotwpacketwrite As Byte = 39
    Public Const dotwread8bytes As Byte = 40
    Public Const dotwclockhigh As Byte = 41
    Public Const dotwclocklow As Byte = 42
    Public Const dotwdatahigh As Byte = 43
    Public Const dotwdatalow As Byte = 44
    Public Const dotwread8ack As Byte = 45

    '======================================
    'Internal IOPORTB API VB Commands
    '======================================
    Public Const doportbcontrol As Byte = &H60
    Public Const doportblongpulsehigh As Byte = &H61
    Public Const doportbshortpulsehigh As Byte = &H62
    Public Const doportblongpulselow As Byte = &H63
    Public Const doportbshortpulselow As Byte = &H64
    Public Const doportbread As Byte = &H65
    '=======================================
    'Internal IOPORTA API VB Commands
    '=======================================
    Public Const doportacontrol As Byte = &H70
    Public Const doportalongpulsehigh As Byte = &H71
    Public Const doportashortpulsehigh As Byte = &H72
    Public Const doportalongpulselow As Byte = &H73
    Public Const doportashortpulselow As Byte = &H74
    Public Const doportaenable As Byte = &H75
    Public Const doportadisable As Byte = &H76
    Public Const doportaread As Byte = &H77


    '=================================================================
    Public Const doreset As Byte = &HA4
    Public Const dosoftdetach As Byte = &HA5
    Public Const doinit As Byte = &HA6
    Public Const dodeinit As Byte = &HA7

    '===========================================
    'General PORTB Control VB Commands for TWI Devices 
    '===========================================

    'PORTB Control Pins
    Public Const MODABS As Byte = &H80

    ''' <summary>
    ''' Each mask is a single bit, so masks combine with Or and are tested with And.
    ''' </summary>
    Public Const SCLPIN As Byte = &H40
    Public Const SDAPIN As Byte = &H20
    Public Const INTPIN As Byte = &H10
    Public Const TXENPIN As Byte = &H8
    Public Const TX_FAULT As Byte = &H4
    Public Const LOS As Byte = &H2
    Public Const RESETPIN As Byte = &H1


    ''' <summary>
    ''' These reuse bit values of the masks above (RS1PIN = RESETPIN, PROGPIN = SDAPIN), so the two
    ''' groups cannot share one byte without ambiguity.
    ''' </summary>
    Public Const RS1PIN As Byte = &H1
    Public Const PROGPIN As Byte = &H20
    Public Const RS0PIN As Byte = &H10
    Public Const USBPWR As Byte = &H8
    Public Const BENCONN As Byte = &H4
    Public Const MPOKPIN As Byte = &H2

    '==================================
    'RD29 Registers for LRAM, EEPROM
    '==================================
    Public Const SigDetect As Byte = &H1
    Public Const RD29Reg As Byte = &HA4
    Public Const RD29 As Byte = &HA2
    Public Const RD29LRAM As Byte = &HA6
    Public Const RD29EE As Byte = &HA0
    ''' <summary>
    ''' VADJIC has the same value as RD29EE, so the two cannot be told apart by value.
    ''' </summary>
    Public Const VADJIC As Byte = &HA0
    Public VRANGEFLAG As Boolean
    Public PWRTIMER As Boolean
    'AD5280 Specific LRAM Register and Address
    Public Const LRAM_Offset As Byte = &H0
    'DS4424 Power up Table
    Public RCal0(7) As Double
    Public RCal1(7) As Double


    Public FModule As String


    '=========================================================
    'Converts MON A/D output 16bit binary to Double Decimal
    '========================================================
    Public Function MonToDec(ByRef Upper As Byte, ByRef Lower As Byte) As Double
        Dim DecOut As Double
        Dim UpperBin() As Integer = {0, 0, 0, 0, 0, 0, 0, 0}
        Dim LowerBin() As Integer = {0, 0, 0, 0, 0, 0, 0, 0}
        Dim Binout() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, _
                                   0, 0, 0, 0, 0, 0, 0, 0}
        Dim i As Integer
        ' Byte arguments are widened to Integer for this ByRef parameter, so Upper and Lower
        ' themselves are never changed here.
        UpperBin = dectobinary(Upper)
        LowerBin = dectobinary(Lower)
        'MON Packing:D0 = 0, D1:D7 = [A/D[0:6], D8:D15 = A/D[7:14]
        For i = 0 To 7
            Binout(i) = LowerBin(i)
        Next
        For i = 8 To 15
            Binout(i) = UpperBin(i - 8)
        Next
        DecOut = binarytodec(Binout)
        Return (DecOut)
    End Function
    '=========================================================
    'Converts A/D output 16bit binary to Decimal
    'Special case since D15 is the MSB. . .and D0 is omitted in packing
    '========================================================
    Public Function MonToDec2(ByRef Upper As Byte, ByRef Lower As Byte) As Double
        Dim DecOut As Double
        Dim UpperBin() As Integer = {0, 0, 0, 0, 0, 0, 0, 0}
        Dim LowerBin() As Integer = {0, 0, 0, 0, 0, 0, 0, 0}
        Dim Binout() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, _
                                   0, 0, 0, 0, 0, 0, 0, 0}
        Dim i As Integer
        UpperBin = dectobinary(Upper)
        LowerBin = dectobinary(Lower)
        'ADC Packing: Combine Upper Byte and Lower Byte to form 16bit value
        'D0 = 0 and loaded as 0 (by FW), D1-D15 = LowerByte.D0-LowerByte.D7,UpperByte.D0-UpperByte.D7
        For i = 1 To 7
            Binout(i) = LowerBin(i)
        Next
        For i = 8 To 15
            Binout(i) = UpperBin(i - 8)
        Next
        Binout(0) = 0
        DecOut = binarytodec(Binout)
        Return (DecOut)
    End Function
    '========================================================================
    'This function converts a 16 bit binary to its equivalent unsigned decimal  
    'It takes the 16bit array named BinValue as input
    'The unsigned decimal is returned by this function
    '========================================================================
    Public Function binarytodec(ByVal BinValue() As Integer) As Double
        Dim DecValue, Pow As Double
        Dim i As Integer
        DecValue = 0
        ' Element i carries weight 2^i, so element 0 is the least significant bit; any array
        ' length works and an all-zero array gives 0.
        For i = LBound(BinValue) To UBound(BinValue)
            Pow = i
            DecValue = DecValue + (2 ^ Pow) * BinValue(i)
        Next
        binarytodec = DecValue
    End Function
    '===============================================================
    'This function converts a decimal number to BINARY 16bits
    'Takes Dec as input. returns a 16 bit BINARY value in an array
    'with Bin(15) as the MSBit and Bin(0) as the LSB
    '========================================================
    Public Function dectobinary(ByRef DecValue As Integer) As Integer()
        Dim Pow(15) As Double
        Dim BinValue(15) As Integer
        Dim TempDecValue As Double
        Dim i As Integer
        Dim Imsb As Integer
        TempDecValue = DecValue
        For i = LBound(Pow) To UBound(Pow)
            Pow(i) = 2 ^ i
        Next

        ' Imsb ends as the highest power of two not above DecValue; it stays 0 when DecValue is 0.
        For i = LBound(Pow) To UBound(Pow)
            If DecValue >= Pow(i) Then
                Imsb = i
            End If
        Next

        'MonToDecBin Conv Code
        If Imsb < 8 Then
            ReDim BinValue(7)
        Else
            ReDim BinValue(15)
        End If
        For i = Imsb To LBound(BinValue) Step -1
            If TempDecValue = Pow(i) Or TempDecValue > Pow(i) Then
                BinValue(i) = 1
            Else
                BinValue(i) = 0
            End If
            If BinValue(i) = 1 Then
                TempDecValue = TempDecValue - Pow(i)
            End If
        Next
        Return (BinValue)
    End Function


    Public Function CutTo2(ByRef Value As Integer()) As Integer
        ' This has three elements and the third stays 0, so only the two lowest bits count:
        ' Value(0) + 2*Value(1), from 0 to 3 for 0/1 bits. Value needs at least two elements.
        Dim BinValue(2) As Integer
        BinValue(0) = Value(0)
        BinValue(1) = Value(1)
        Return CInt(binarytodec(BinValue))
    End Function

    Public Function checkvalue(ByRef BM As String) As String
        Dim i As Integer
        Dim BT As String
        Dim TF As Boolean
        Dim Length As Integer
        Length = Len(BM)
        TF = False

        ' Each character must pass IsNumeric or be A-F in either case; the scan stops at the first
        ' character that fails.
        For i = 1 To Length
            BT = Mid(BM, i, 1)
            TF = IsNumeric(BT)
            Select Case BT
                Case "A"
                    TF = True
                Case "B"
                    TF = True
                Case "C"
                    TF = True
                Case "D"
                    TF = True
                Case "E"
                    TF = True
                Case "F"
                    TF = True

                Case "a"
                    TF = True
                Case "b"
                    TF = True
                Case "c"
                    TF = True
                Case "d"
                    TF = True
                Case "e"
                    TF = True
                Case "f"
                    TF = True

            End Select
            If TF = False Then Exit For
        Next

        ' An empty or rejected string returns "0", not an error, so callers receive a value they
        ' can always parse.
        If TF = False Then
            checkvalue = "0"
        Else
            checkvalue = BM
        End If
    End Function

    Public Function CalRVal(ByRef Pos As Byte, ByRef Rconst() As Double, ByRef Ctemp As Double) As Double
        Dim TempR As Double
        Dim TempRw As Double
        Dim Rw As Double
        Dim R2offset As Double = 4.5680475
        ' Both resistances use a quadratic temperature coefficient around 25: at Ctemp = 25 TempR
        ' equals Rconst(0) and TempRw equals Rw. Rconst needs at least seven elements, indices
        ' 0-6.
        TempR = Rconst(0) * (1 + Rconst(1) * (Ctemp - 25) + Rconst(2) * (Ctemp - 25) ^ 2)
        Rw = Rconst(3) + Rconst(4)
        TempRw = Rw * (1 + Rconst(5) * (Ctemp - 25) + Rconst(6) * (Ctemp - 25) ^ 2)
        ' With Rconst(0)=1000, Rw=100, Pos=10 and Ctemp=25 this gives (14.568*100 + 1000)/1000 =
        ' 2.4568.
        CalRVal = (((Pos + R2offset) * TempRw) + TempR) / 1000
    End Function
    Public Function CalVOIVal(ByRef Pos As Byte, ByRef Rconst() As Double, ByRef Ctemp As Double) As Double
        Dim TempR As Double
        Dim TempRw As Double
        Dim Rw As Double
        Dim R2offset As Double = 4.5680475
        TempR = Rconst(0) * (1 + Rconst(1) * (Ctemp - 25) + Rconst(2) * (Ctemp - 25) ^ 2)
        Rw = Rconst(3) + Rconst(4)
        TempRw = Rw * (1 + Rconst(5) * (Ctemp - 25) + Rconst(6) * (Ctemp - 25) ^ 2)
        ' This is the same formula as CalRVal, so a change to one does not carry over to the
        ' other.
        CalVOIVal = (((Pos + R2offset) * TempRw) + TempR) / 1000
    End Function

    Public NoModule As Boolean

    Public Second As Boolean
End Module
