' Reads a temperature and humidity sensor and a small byte store by driving a data line and a
' clock line one bit at a time, and turns the raw bits into degrees C or F, relative humidity and
' dew point. ReadHUMsh10 and subREADee queue pool workers (thTEMPHUM, thREADee). The workers clock
' command bits out and result bits in through SDout, Sclk and SDin, with HiLowSCLK giving each
' pulse and Start_IIC and Stop_IIC framing the byte-store transfers. Bits are collected as text of
' 0 and 1 characters and converted by Bin2Dec. Results go to shared fields (xTemp, xTempC,
' rh_true, the ack flags and supEEerr), and each worker clears its PUBthreadWork flag when it
' ends. The humidity compensation and DewPoint read xTempC, so a temperature read must come first.
Partial Public Class main


    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Entry point for a combined reading. The offsets are read from TB_temp and TB_hum here, on
    ''' the caller's thread, and passed to the worker as a two-element Double array (index 0 for
    ''' temperature, 1 for humidity). While PUBcloseFlag is set nothing is queued, and the shared
    ''' readings keep their last values.
    ''' </summary>
    Sub ReadHUMsh10()

        If Sp.IsOpen = False Then
            Sp.Open()
        End If

        If PUBcloseFlag = False Then System.Threading.ThreadPool.QueueUserWorkItem(AddressOf thTEMPHUM, New Double() {Val(TB_temp.Text), Val(TB_hum.Text)})


    End Sub

    ''' <summary>
    ''' Worker that does one temperature read and then one humidity read. The two halves reuse
    ''' tempRes, moTemp, LoTemp and allRes, so the humidity half overwrites the temperature bits.
    ''' </summary>
    Sub thTEMPHUM(ByVal info As Object)

        Dim tempRes As String


        Dim moTemp As String = ""
        Dim LoTemp As String = ""
        Dim allRes As String = ""

        System.Threading.Thread.Sleep(10)


        ' Shifts out 00000011, MSB first, one bit per HiLowSCLK. It then holds the data line high
        ' for one more clock so the sensor can drive its answer bit.
        TransStart()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        System.Threading.Thread.Sleep(5)
        SDout(1)
        Sclk(1)
        Sclk(0)


        System.Threading.Thread.Sleep(5)

        ' Polls until the sensor pulls the data line low to show the result is ready. There are at
        ' most 8888 polls at 500 ms each, so the wait can last up to 4444 s (about 74 minutes),
        ' and this pool thread is blocked for that time.
        Dim i2 As Integer
        Do While SDin() = 1 And i2 < 8888
            System.Threading.Thread.Sleep(500)
            i2 += 1
        Loop
        ' If the line is still high after the polls, PUBackFlagT is set and no bits are read. The
        ' flag is cleared only on the path that reads.
        If SDin() = 1 Then
            PUBackFlagT = True

        End If

        If SDin() = 0 Then
            PUBackFlagT = False
            SDout(1)
            Sclk(1)
            ' Bits arrive MSB first and are appended as characters. After the eighth bit the data
            ' line is held low for one clock to ask for the second byte.
            tempRes = SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            SDout(0)
            Sclk(1)
            System.Threading.Thread.Sleep(10)
            Sclk(0)
            SDout(1)
            Sclk(1)
            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            ' After the sixteenth bit the data line stays high for that clock, so no further byte
            ' is requested before Stop_IIC.
            SDout(1)
            Sclk(1)
            System.Threading.Thread.Sleep(5)
            Sclk(0)
            SDout(1)

            System.Threading.Thread.Sleep(5)


        End If
        Stop_IIC()
        ' Only the low 14 of the 16 bits are used. The top 6 of those become moTemp and the last 8
        ' become LoTemp, and they are recombined as moTemp*256 + LoTemp.
        allRes = Microsoft.VisualBasic.Right(tempRes, 14)

        moTemp = Microsoft.VisualBasic.Left(allRes, 6)

        LoTemp = Microsoft.VisualBasic.Right(allRes, 8)


        Dim LoByte, moByte, bitTemp As Double

        moByte = Bin2Dec(moTemp)
        LoByte = Bin2Dec(LoTemp)
        bitTemp = moByte * 256 + LoByte


        ' Example: 011001 and 01100100 give 25*256 + 100 = 6500, so xTemp = 65 - 40 = 25.00 C
        ' before the offset.
        xTemp = bitTemp * 0.01 - 40

        ' info holds the temperature and humidity offsets, read from their boxes with Val on the
        ' UI thread by the caller, so an empty or non-numeric box gives 0. The offset is added
        ' before the Fahrenheit step, so an offset of 1 becomes 1.8 in F.
        xTemp = xTemp + info(0)
        ' xTempC keeps the Celsius value rounded to two places, taken before any Fahrenheit
        ' conversion. The humidity formula below and DewPoint both read it.
        xTempC = Format(xTemp, "0.00")


        If My.Settings.Temp_UnitCF = "F" Then xTemp = (xTemp * 9) / 5 + 32

        xTemp = Format(xTemp, "0.00")


        Sleep(200)
        '############################################################################################################
        'read the humidity


        Dim c1, c2 As Decimal, c3 As Object
        c1 = -4
        c2 = 0.0405
        c3 = -0.0000028

        Dim t1, t2 As Decimal
        t1 = 0.01
        t2 = 0.00008



        ' Same framing as the temperature read but with the bits 00000101. The wait, the two bytes
        ' and the released data line after the second byte follow the same pattern.
        TransStart()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        System.Threading.Thread.Sleep(5)
        SDout(1)
        Sclk(1)
        Sclk(0)

        ' The humidity wait gets its own 8888 polls. Unlike the temperature read, the bits below
        ' are clocked in whether or not the sensor acked.
        i2 = 0
        Do While SDin() = 1 And i2 < 8888
            System.Threading.Thread.Sleep(500)
            i2 += 1
        Loop
        If SDin() = 1 Then
            PUBackFlagH = True


        Else
            PUBackFlagH = False
        End If

        SDout(1)
        Sclk(1)
        tempRes = SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        SDout(0)
        Sclk(1)
        System.Threading.Thread.Sleep(5)
        Sclk(0)
        SDout(1)
        Sclk(1)
        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        SDout(1)
        Sclk(1)
        System.Threading.Thread.Sleep(5)
        System.Threading.Thread.Sleep(5)
        Sclk(0)
        SDout(1)

        System.Threading.Thread.Sleep(5)

        Stop_IIC()

        ' Only the low 12 bits are used here: 4 from the first byte and 8 from the second.
        ' Example: 0011 and 11101000 give 3*256 + 232 = 1000, the SO value in the worked humidity
        ' example below.
        allRes = Microsoft.VisualBasic.Right(tempRes, 12)
        moTemp = Microsoft.VisualBasic.Left(allRes, 4)
        LoTemp = Microsoft.VisualBasic.Right(allRes, 8)

        moByte = Bin2Dec(moTemp)
        LoByte = Bin2Dec(LoTemp)
        bitTemp = moByte * 256 + LoByte


        Dim temp_rh As Integer
        ' bitTemp is a whole number of at most 4095 here, so assigning it to an Integer loses
        ' nothing.
        temp_rh = bitTemp


        ' Humidity is rh = c1 + c2*SO + c3*SO² plus (T - 25)*(t1 + t2*SO), with T in C taken from
        ' xTempC, so the temperature half must run first. Example: SO = 1000 gives -4 + 40.5 - 2.8
        ' = 33.7, and at T = 35 it adds 10*0.09 = 0.9, for 34.6.
        rh_true = ((xTempC - 25) * (t1 + t2 * temp_rh)) + CDec((c3 * temp_rh * temp_rh) + (c2 * temp_rh) + c1)


        ' The clamp comes before the offset, so an offset can move the result above 100. The 0.1
        ' floor is applied again after the offset, which keeps Log10 in DewPoint finite.
        If rh_true > 100 Then rh_true = 100
        If rh_true < 0.1 Then rh_true = 0.1


        rh_true = rh_true + info(1)
        If rh_true < 0.1 Then rh_true = 0.1

        rh_true = Format(rh_true, "0.00")


        ' Cleared only after both halves have run, including after a timed-out wait. It marks the
        ' end of the worker, not a successful read.
        PUBthreadWorkFlagTEMP = False
    End Sub

    ''' <summary>
    ''' Temperature-only form of the first half of thTEMPHUM. It polls every 50 ms, so the wait is
    ''' capped at 8888*0.05 = 444.4 s. It ignores info and reads the offset straight from TB_temp,
    ''' and it stores xTempC without rounding.
    ''' </summary>
    Sub thTEMP(ByVal info As Object)

        Dim tempRes As String

        Dim MsbTemp As String = ""
        Dim LsbTemp As String = ""
        Dim allRes As String = ""

        System.Threading.Thread.Sleep(10)


        TransStart()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        System.Threading.Thread.Sleep(5)
        SDout(1)
        Sclk(1)
        Sclk(0)

        System.Threading.Thread.Sleep(5)

        Dim i2 As Integer
        Do While SDin() = 1 And i2 < 8888
            System.Threading.Thread.Sleep(50)
            i2 += 1
        Loop
        If SDin() = 1 Then
            PUBackFlagT = True
        End If

        If SDin() = 0 Then


            SDout(1)
            Sclk(1)
            tempRes = SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            SDout(0)
            Sclk(1)
            System.Threading.Thread.Sleep(10)
            Sclk(0)

            SDout(1)
            Sclk(1)

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            tempRes = tempRes & SDin()
            HiLowSCLK()

            SDout(1)
            Sclk(1)
            System.Threading.Thread.Sleep(5)
            Sclk(0)
            SDout(1)

            System.Threading.Thread.Sleep(5)
        End If

        Stop_IIC()

        allRes = Microsoft.VisualBasic.Right(tempRes, 14)

        MsbTemp = Microsoft.VisualBasic.Left(allRes, 6)

        LsbTemp = Microsoft.VisualBasic.Right(allRes, 8)

        ' Label5 shows the whole bit string, then the 6-bit and 8-bit parts. For example:
        ' 0001100101100100: 011001 01100100.
        Label5.Text = tempRes & ": " & MsbTemp & " " & LsbTemp

        Dim LoByte, moByte, bitTemp As Double

        moByte = Bin2Dec(MsbTemp)
        LoByte = Bin2Dec(LsbTemp)
        bitTemp = moByte * 256 + LoByte


        xTemp = bitTemp * 0.01 - 40

        xTemp = xTemp + Val(TB_temp.Text)
        xTempC = xTemp

        If My.Settings.Temp_UnitCF = "F" Then xTemp = (xTemp * 9) / 5 + 32


        ' Only PUBthreadWorkFlagTEMP is cleared here; PUBthreadWorkFlagHUM is cleared by thHUM.
        PUBthreadWorkFlagTEMP = False
    End Sub

    ''' <summary>
    ''' Humidity-only form of the second half of thTEMPHUM. It uses 50 ms polls (up to 444.4 s) and
    ''' reads the offset straight from TB_hum. PUBackFlagH is set on a timeout and is not cleared in
    ''' this method.
    ''' </summary>
    Sub thHUM(ByVal info As Object)


        Dim c1, c2 As Decimal, c3 As Object
        c1 = -4
        c2 = 0.0405
        c3 = -0.0000028

        Dim t1, t2 As Decimal
        t1 = 0.01
        t2 = 0.00008


        Dim tempRes, allRes, moTemp, LoTemp As String
        Dim moByte, LoByte As Double

        moTemp = ""
        LoTemp = ""

        TransStart()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        SDout(0)
        HiLowSCLK()
        SDout(1)
        HiLowSCLK()
        System.Threading.Thread.Sleep(5)
        SDout(1)
        Sclk(1)
        Sclk(0)

        Dim i2 As Integer
        Do While SDin() = 1 And i2 < 8888
            System.Threading.Thread.Sleep(50)
            i2 += 1
        Loop
        If SDin() = 1 Then
            PUBackFlagH = True


        End If

        SDout(1)
        Sclk(1)
        tempRes = SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        SDout(0)
        Sclk(1)
        System.Threading.Thread.Sleep(5)
        Sclk(0)
        SDout(1)
        Sclk(1)

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()
        tempRes = tempRes & SDin()
        HiLowSCLK()

        SDout(1)
        Sclk(1)
        System.Threading.Thread.Sleep(5)
        System.Threading.Thread.Sleep(5)
        Sclk(0)
        SDout(1)

        System.Threading.Thread.Sleep(5)

        Stop_IIC()

        ' Same 12-bit split as in thTEMPHUM: 4 high bits and 8 low bits, with value = high*256 +
        ' low.
        allRes = Microsoft.VisualBasic.Right(tempRes, 12)
        moTemp = Microsoft.VisualBasic.Left(allRes, 4)
        LoTemp = Microsoft.VisualBasic.Right(allRes, 8)

        moByte = Bin2Dec(moTemp)
        LoByte = Bin2Dec(LoTemp)
        Dim bitTemp As Double
        bitTemp = moByte * 256 + LoByte


        Dim temp_rh As Integer
        temp_rh = bitTemp


        ' This uses whatever xTempC holds from the last temperature read, in C whichever unit is
        ' shown. thHUM does not round rh_true.
        rh_true = ((xTempC - 25) * (t1 + t2 * temp_rh)) + CDec((c3 * temp_rh * temp_rh) + (c2 * temp_rh) + c1)


        If rh_true > 100 Then rh_true = 100
        If rh_true < 0.1 Then rh_true = 0.1

        rh_true = rh_true + Val(TB_hum.Text)
        If rh_true < 0.1 Then rh_true = 0.1

        PUBthreadWorkFlagHUM = False

    End Sub

    ''' <summary>
    ''' Uses the last rh_true and xTempC. The result is only consistent when the humidity read ran
    ''' after the temperature read it was compensated with.
    ''' </summary>
    Function DewPoint() As Decimal

        Dim tempD As Decimal

        Dim TcompDP, RHcompDP As Decimal
        RHcompDP = rh_true
        TcompDP = xTempC


        ' The formula works in C, from xTempC; in F the result is then given in F. Example: T = 25
        ' and RH = 50 give tempD ≈ 1.0746 and a dew point near 13.9 C. At RH = 100 the log term is
        ' 0 and the dew point equals T. RH at or below 0 makes Log10 non-finite, and the conversion
        ' to Decimal throws.
        tempD = (0.66077 + (7.5 * TcompDP) / (237.3 + TcompDP) + (Math.Log10(RHcompDP) - 2))

        ' Inverts the log term. With x = tempD - 0.66077 = 7.5*Td/(237.3 + Td), solving for Td
        ' gives Td = 237.3*x/(7.5 - x), and 7.5 - x is written as 8.16077 - tempD.
        DewPoint = ((tempD - 0.66077) * 237.3) / (8.16077 - tempD)
        If My.Settings.Temp_UnitCF = "F" Then DewPoint = (DewPoint * 9) / 5 + 32


    End Function

    ''' <summary>
    ''' Returns 0 to 3 from the bytes at addresses 88 and 89. If 88 holds 88 the result is 1, or 2
    ''' when 89 also holds 89. If 88 holds 89 and 89 holds 90 the result is 3, and anything else
    ''' leaves 0. The later tests override the first, so the pair 88/89 yields 2, not 1. Each ReadEE
    ''' is a full blocking transaction on the caller's thread.
    ''' </summary>
    Function readType()

        readType = 0


        Dim tempByte1 As Byte
        Dim tempByte2 As Byte

        tempByte2 = ReadEE(89)


        tempByte1 = ReadEE(88)


        If tempByte1 = 88 Then readType = 1


        If tempByte1 = 88 And tempByte2 = 89 Then readType = 2
        If tempByte1 = 89 And tempByte2 = 90 Then readType = 3


    End Function

    ''' <summary>
    ''' Reads one byte from the byte store at EEadd. It sends the write form of the device address,
    ''' 160 (&amp;HA0), then the byte address, then a repeated start and the read form &amp;HA1; in
    ''' I2C the low bit selects read (1) or write (0). Each acknowledge bit is clocked into tempRES1
    ''' and not checked. The eight data bits come MSB first, and Stop_IIC follows the eighth bit
    ''' directly, so only one byte is read, giving 0 to 255.
    ''' </summary>
    Public Function ReadEE(ByVal EEadd As Byte) As Double

        If Sp.IsOpen = False Then
            Sp.Open()
        End If
        Dim tempRes As String
        Dim tempRES1 As Byte
        Start_IIC()
        writeX(160)
        Sleep(10)
        tempRES1 = SDin()
        HiLowSCLK()

        writeX(EEadd)
        Sleep(10)
        tempRES1 = SDin()
        HiLowSCLK()
        Start_IIC()
        writeX(&HA1)
        Sleep(10)
        tempRES1 = SDin()
        HiLowSCLK()
        tempRes = SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()
        ReadEE = Bin2Dec(tempRes)

        Stop_IIC()

    End Function

    ''' <summary>
    ''' Sets PUBthreadWorkflagEE before queuing, so the flag is already true when this returns;
    ''' thREADee clears it at its end. When PUBcloseFlag is set nothing is queued and the flag stays
    ''' true.
    ''' </summary>
    Sub subREADee()

        PUBthreadWorkflagEE = True
        If PUBcloseFlag = False Then System.Threading.ThreadPool.QueueUserWorkItem(AddressOf thREADee)
    End Sub

    ''' <summary>
    ''' Reads the bytes at 88 and 89 (&amp;H59). supEEerr becomes False only when the second byte is
    ''' exactly one more than the first. Example: 88 then 89, or 89 then 90, give C = 1, which are
    ''' the same pairs readType maps to 2 and 3. The sleeps here (100 to 200 ms) are longer than in
    ''' ReadEE.
    ''' </summary>
    Sub thREADee(ByVal info As Object)

        If Sp.IsOpen = False Then
            Sp.Open()
        End If

        Dim tempRes As String
        Dim tempRES1 As Byte


        Start_IIC()
        writeX(160)
        Sleep(100)
        tempRES1 = SDin()
        HiLowSCLK()

        writeX(88)
        Threading.Thread.Sleep(100)
        tempRES1 = SDin()
        HiLowSCLK()
        Start_IIC()
        writeX(&HA1)
        Threading.Thread.Sleep(200)
        tempRES1 = SDin()
        HiLowSCLK()
        tempRes = SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        Dim A As Decimal = Bin2Dec(tempRes)


        writeX(160)
        Sleep(100)
        tempRES1 = SDin()
        HiLowSCLK()

        writeX(&H59)
        Threading.Thread.Sleep(100)
        tempRES1 = SDin()
        HiLowSCLK()
        Start_IIC()
        writeX(&HA1)
        Threading.Thread.Sleep(200)
        tempRES1 = SDin()
        HiLowSCLK()
        tempRes = SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()

        tempRes = tempRes & SDin()
        HiLowSCLK()
        Dim B As Decimal = Bin2Dec(tempRes)

        Dim C As Decimal
        C = B - A

        If C = 1 Then
            supEEerr = False

        Else
            supEEerr = True

        End If

        Stop_IIC()
        PUBthreadWorkflagEE = False

    End Sub


    ''' <summary>
    ''' Shifts one byte out, MSB first. Dec2Bin gives eight 0/1 characters; Left and then Right pick
    ''' the character at position x+1, which converts to the Byte 0 or 1 for SDout. Example: 160
    ''' gives 10100000. No acknowledge clock is added; callers read that bit with SDin and
    ''' HiLowSCLK.
    ''' </summary>
    Public Sub writeX(ByVal data As Byte)

        Dim tempS As String

        tempS = Dec2Bin(data)

        Dim mySDAout As Byte
        Dim tempSS As String


        For x As Byte = 0 To 7
            tempSS = Microsoft.VisualBasic.Left(tempS, x + 1)
            tempSS = Microsoft.VisualBasic.Right(tempSS, 1)

            mySDAout = tempSS

            SDout(mySDAout)
            HiLowSCLK()
        Next


    End Sub

    ''' <summary>
    ''' Clocks in eight bits MSB first and ends with Stop_IIC, without an acknowledge clock, so it
    ''' reads a single byte as the last one of a transfer.
    ''' </summary>
    Public Function readX() As Byte

        Dim tempS As String
        tempS = SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()

        tempS = tempS & SDin()
        HiLowSCLK()
        Stop_IIC()


        readX = Bin2Dec(tempS)


    End Function

    ''' <summary>
    ''' Clocks in one acknowledge bit. A high level means the receiver did not pull the line low,
    ''' and a message box reports that.
    ''' </summary>
    Public Sub ReadACK()

        Dim tempACK As Byte
        tempACK = SDin()
        HiLowSCLK()

        If tempACK = 1 Then
            MsgBox("ACK err!")
        End If


    End Sub

    ''' <summary>
    ''' SDA falls while SCL is high, which is the I2C start condition, and SCL is then pulled low
    ''' ready for the first bit. ReadEE also uses it as the repeated start.
    ''' </summary>
    Public Sub Start_IIC()
        SDout(1)
        Sclk(1)
        SDout(0)
        Sclk(0)

    End Sub

    ''' <summary>
    ''' One clock pulse, with a 1 ms sleep before the rise, during the high phase and after the
    ''' fall. Each bit therefore costs at least 3 ms, and a 16-bit sensor read at least 48 ms of
    ''' sleeps.
    ''' </summary>
    Public Sub HiLowSCLK()


        System.Threading.Thread.Sleep(1)
        Sclk(1)

        System.Threading.Thread.Sleep(1)
        Sclk(0)
        System.Threading.Thread.Sleep(1)
    End Sub



    ''' <summary>
    ''' SDA rises while SCL is high, which is the I2C stop condition. Both lines are left high, the
    ''' state Start_IIC begins from.
    ''' </summary>
    Public Sub Stop_IIC()
        SDout(0)
        System.Threading.Thread.Sleep(1)
        Sclk(1)

        System.Threading.Thread.Sleep(1)
        SDout(1)
        System.Threading.Thread.Sleep(1)
    End Sub


    '二进制转十进制
    Function Bin2Dec(ByVal strBin As String) As Double
        ' Reads the text left to right, weighting each digit by 2 to the power of the number of
        ' digits after it. Example: 0101 gives 0*8 + 1*4 + 0*2 + 1*1 = 5. Empty text gives 0, and
        ' a character CInt cannot convert jumps to L0 and returns -1.
        On Error GoTo L0
        Dim j As Double
        Dim l As Double
        Dim sum As Double
        sum = 0
        If strBin = "" Then strBin = "0"
        l = Len(strBin)
        For j = 1 To l
            sum = sum + CInt(Microsoft.VisualBasic.Left(strBin, 1)) * 2 ^ (Len(strBin) - 1)
            strBin = Microsoft.VisualBasic.Right(strBin, Len(strBin) - 1)
        Next
        Bin2Dec = sum
        Exit Function
L0:
        Bin2Dec = -1
    End Function

    '十进制转二进制
    Function Dec2Bin(ByVal bDec As Double) As String
        On Error GoTo L0
        ' Values above 255 return the text -1. Otherwise digits are built from the right with Mod
        ' 2 and halving, then padded to eight characters. Example: 5 gives 101, padded to
        ' 00000101, and 0 gives an empty string padded to 00000000.
        If bDec > 255 Then Dec2Bin = "-1": Exit Function
        Dec2Bin = ""
        Do Until bDec <= 0
            Dec2Bin = CStr(bDec Mod 2) & Dec2Bin
            bDec = Fix(bDec / 2)
        Loop
        If Len(Dec2Bin) < 9 Then
            Do Until Len(Dec2Bin) >= 8
                Dec2Bin = "0" & Dec2Bin
            Loop
        End If
        Exit Function
L0:
        Dec2Bin = "0"
    End Function

    ''' <summary>
    ''' Two uppercase hex digits for a byte, with a leading zero below 16: 10 gives 0A and 200 gives
    ''' C8.
    ''' </summary>
    Function Hex2bit(ByVal var As Byte) As String
        If var < 16 Then
            Hex2bit = "0" & Hex(var)
        Else

            Hex2bit = Hex(var)
        End If

    End Function

    ''' <summary>
    ''' Converts hexadecimal text to its numeric value, after trimming spaces. Characters are taken
    ''' from the right, the i-th from the right weighted by 16^i, and a to f are accepted in either
    ''' case. Example: 1F gives 15 + 1*16 = 31. Empty text gives 0, and any other character resets
    ''' the running total to 0 while the loop continues.
    ''' </summary>
    Function HexToBcd(ByVal str As String) As Double
        Dim i As Integer
        Dim l As Integer
        Dim strd As String
        str = Trim(str)
        l = Len(str)

        For i = 0 To l - 1
            strd = Mid(str, l - i, 1)

            Select Case strd
                Case "a", "A"   'a
                    HexToBcd = HexToBcd + 10 * ((16) ^ (i))
                Case "b", "B"  'b
                    HexToBcd = HexToBcd + 11 * ((16) ^ (i))
                Case "c", "C"   'c
                    HexToBcd = HexToBcd + 12 * ((16) ^ (i))
                Case "d", "D"  'd
                    HexToBcd = HexToBcd + 13 * ((16) ^ (i))
                Case "e", "E"  'e
                    HexToBcd = HexToBcd + 14 * ((16) ^ (i))
                Case "f", "F"  'f
                    HexToBcd = HexToBcd + 15 * ((16) ^ (i))
                Case "0" To "9"  '0-9
                    HexToBcd = HexToBcd + Val(strd) * (16 ^ (i))
                Case Else
                    HexToBcd = 0
            End Select

        Next
    End Function


End Class
