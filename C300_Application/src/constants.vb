''' <summary>
''' Shared application state and lookup tables: public fields hold the current lock, password, model
''' and part-number selection, and the string arrays turn small numeric codes into display text by
''' index, so each array's order is its code mapping. All fields are module-level and writable from
''' anywhere in the program. The Debugging class turns the last Win32 error code into a readable
''' report line by asking the system for its message text.
''' </summary>
Module constants

    Public bLockStatus As Boolean  'in is TRUE, MT3 is int lock mode

    Public iPasswordValue As Integer

    Public iMeterModelNumber As Integer  ' 4 figure model number
    Public iMeterModelNumberTemp As Integer

    Public bM200orM300 As Boolean
    Public LockStatus As Byte
    Public iM300PartNumberIndex As Byte
    Public iM200PartNumberIndex As Byte
    Public Const SOFTWARETYPE As Byte = 1

    ''' <summary>
    ''' Model codes run without gaps from 0 to 15: 0–5 end in T, 6–12 end in I, 13 is MODELNONE, and
    ''' 14–15 are ISM. Any code that compares or indexes by these values depends on the exact
    ''' numbers, so inserting a code shifts every later one.
    ''' </summary>
    Public Const MODEL1CONDT As Byte = 0
    Public Const MODEL2CONDT As Byte = 1
    Public Const MODEL3T As Byte = 2
    Public Const MODEL1PHT As Byte = 3
    Public Const MODEL1FLOWT As Byte = 4
    Public Const MODEL2FLOWT As Byte = 5

    Public Const MODEL1CONDI As Byte = 6
    Public Const MODEL2CONDI As Byte = 7
    Public Const MODEL3I As Byte = 8
    Public Const MODEL1PHI As Byte = 9
    Public Const MODEL1FLOWI As Byte = 10
    Public Const MODEL2FLOWI As Byte = 11
    Public Const MODEL1DOI As Byte = 12

    Public Const MODELNONE As Byte = 13
    Public Const MODEL1ISM As Byte = 14
    Public Const MODEL2ISM As Byte = 15

    ''' <summary>
    ''' Holds 0 through 4, the same count as FLOWRANGE's five entries, so each element is a valid
    ''' index into FLOWRANGE.
    ''' </summary>
    Public bFlowRange() As Byte = New Byte() {0, 1, 2, 3, 4}
    ''' <summary>
    ''' In VB, New String(27) gives an upper bound of 27, which is 28 elements, and the initializer
    ''' must supply exactly that many or the code won't compile; the same rule holds for every
    ''' bounded array below. Each entry begins with an eight-digit part number, then a description,
    ''' so an index selects both.
    ''' </summary>
    Public PARTNUMBERTEXT() As String = New String(27) {"58002301 THO Cond/Res 1CH 1/4DIN", _
                                                             "58001303 THO pH/ORP 1CH 1/4DIN", _
                                                             "58001304 THO Cond/Res 2CH 1/4DIN", _
                                                             "58001306 THO Multi 2CH 1/4DIN", _
                                                             "58002311 THO Cond/Res 1CH 1/2DIN", _
                                                             "58001313 THO pH/ORP 1CH 1/2DIN", _
                                                             "58001314 THO Cond/Res 2CH 1/2IND", _
                                                             "58001316 THO Multi 2CH 1/2DIN", _
                                                             "52121286 ING pH/ORP 1CH 1/4DIN", _
                                                             "52121287 ING DO 1CH 1/4DIN", _
                                                             "52121288 ING Cond 1CH 1/4DIN", _
                                                             "52121292 ING Multi 2CH 1/4DIN", _
                                                             "52121289 ING pH/ORP 1CH 1/2DIN", _
                                                             "52121290 ING DO 1CH 1/2DIN", _
                                                             "52121291 ING Cond 1CH 1/2DIN", _
                                                             "52121293 ING Multi 2CH 1/2DIN", _
                                                             "58004302 THO Flow 1CH  1/4DIN", _
                                                             "58001305 THO Flow 4CH  1/4DIN", _
                                                             "58004312 THO Flow 1CH  1/2DIN", _
                                                             "58001315 THO Flow 4CH  1/2DIN", _
                                                             "58000301 M300 ISM 1CH 1/4DIN", _
                                                             "58000302 M300 ISM 2CH 1/4DIN", _
                                                             "58000311 M300 ISM 1CH 1/2DIN", _
                                                             "58000312 M300 ISM 2CH 1/2DIN", _
                                                             "52121354 M300 ISM 1CH 1/4DIN", _
                                                             "52121356 M300 ISM 2CH 1/4DIN", _
                                                             "52121355 M300 ISM 1CH 1/2DIN", _
                                                             "52121357 M300 ISM 2CH 1/2DIN"}


    ''' <summary>
    ''' Has no explicit bound, so its size comes from the four entries, and unlike PARTNUMBERTEXT it
    ''' holds bare part numbers with no description.
    ''' </summary>
    Public PARTNUMBERTEXTM200 As String() = New String() {"52121554", _
                                                             "52121556", _
                                                             "52121555", _
                                                             "52121557"}


    ''' <summary>
    ''' Index 0 is blank, so the letters a–d sit at 1–4.
    ''' </summary>
    Public SPSIGNAL() As String = New String(4) {"   ", " a ", " b ", " c ", " d "}
    ''' <summary>
    ''' Entries 1–8 match FLOWMEASUREMENTNAME_2 shifted up by one because index 0 is blank; e.g.
    ''' index 3 here is "B", which is index 2 there.
    ''' </summary>
    Public F2SPSIGNAL() As String = New String(8) {"   ", "A", " a ", "B", " b ", "C", " c ", "D", " d "}
    Public SPTYPE() As String = New String(7) {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EPWFI"}
    ''' <summary>
    ''' Indices 0–4 match SPTYPE, so those codes mean the same in both; only index 5 differs.
    ''' </summary>
    Public FSPTYPE() As String = New String(5) {"Off", "High", "Low", "Outside", "Between", "Total Flow"}
    Public SPSTATUS() As String = New String(1) {"Normal", "Error"}
    Public SPRELAY() As String = New String(6) {" ", "1", "2", "3", "4", "5", "6"}
    Public RELAYSTATUS() As String = New String(1) {"Open", "Close"}
    Public FLOWSENSORTYPE() As String = New String(2) {"Low", "High", "Type2"}
    Public NOORYES() As String = New String(1) {"No", "Yes"}
    Public DI1ORDI2() As String = New String(1) {"  DI 1", "  DI 2"}
    Public IDUNIT() As String = New String(1) {"inch", "cm"}
    Public CHANNELNAME() As String = New String(3) {"CHA", "CHB", "CHC", "CHD"}
    ''' <summary>
    ''' Indices 0 and 1 match CHANNELNAME, but 2 and 3 both read "MIX", so this table cannot tell
    ''' channels C and D apart.
    ''' </summary>
    Public CHANNELNAME_1() As String = New String(3) {"CHA", "CHB", "MIX", "MIX"}
    Public FLOWMEASUREMENTNAME() As String = New String(7) {"A", "B", "C", "D", "a", "b", "c", "d"}
    ''' <summary>
    ''' Each letter appears twice, so index i shows letter number i \ 2; e.g. index 5 gives 5 \ 2 =
    ''' 2, which is "c".
    ''' </summary>
    Public FLOWMEASUREMENTNAME_1() As String = New String(7) {"a", "a", "b", "b", "c", "c", "d", "d"}
    ''' <summary>
    ''' Eleven entries, so valid codes are 0–10.
    ''' </summary>
    Public FLOWMODE() As String = New String(10) {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"}

    Public FLOWRANGE() As String = New String(4) {"auto", "mega", "kilo", "unit", "none"}

    Public AVERAGING() As String = New String(4) {"None", "Low", "Medium", "High", "Special"}
    Public FLOWRESOLUTION() As String = New String(4) {"1", "0.1", "0.01", "0.001", "Auto"}
    Public RELAYNAME() As String = New String(6) {"None", "1", "2", "3", "4", "5", "6"}
    Public USBHOLD() As String = New String(1) {"Off", "Last"}

    Public DIGITALINEHOLD() As String = New String(2) {"Low", "High", "Off"}

    Public BACKLIGHT3() As String = New String(2) {"On", "On 50%", "Auto"}
    Public OFFORON() As String = New String(1) {"Off", "On"}
    Public FLOWMEASUREMENTNAME_2() As String = New String(7) {"A", "a", "B", "b", "C", "c", "D", "d"}  'used in the M200 pencil HMI graph screen.
    ''' <summary>
    ''' Indices 0–3 are the "P" lines and 4–7 the "S" lines; FLOW1MEASUREMENTDISPLAY holds only the
    ''' four "S" entries, so an index valid here can be out of range there.
    ''' </summary>
    Public FLOW2MEASUREMENTDISPLAY() As String = New String(7) {"Line1 P", "Line2 P", "Line3 P", "Line4 P", "Line1 S", "Line2 S", "Line3 S", "Line4 S"}
    Public FLOW1MEASUREMENTDISPLAY() As String = New String(3) {"Line1 S", "Line2 S", "Line3 S", "Line4 S"}
    Public FLOWMEASUREMENTNAME_Model1() As String = New String(3) {"a", "b", "c", "d"}        'Used for model 1 (conductivity M300)
    Public LANGUAGE_1() As String = New String(7) {"English", "French", "German", "Italian", "Spanish", "Portuguess", "Russian", "Japanese"}
    ''' <summary>
    ''' Indices 0–2 match M200SENSORTYPE and ISMSENSORTYPE (apart from the wording of index 0), but
    ''' from index 3 on the three tables diverge, so a sensor code must be read with the table for
    ''' its model.
    ''' </summary>
    Public SENSORTYPE() As String = New String(5) {"pH", "Cond2", "Cond4", "O2(I)", "O2(V)", "O3"}
    Public M200SENSORTYPE() As String = New String(5) {"pH", "Cond2", "Cond4", "O2 HI", "ORP", "Auto"}
    Public ISMSENSORTYPE() As String = New String(7) {"pH/ORP", "Cond2", "Cond4", "O2(I)", "O2(V)", "O3", "Auto", "pH/pNa"}
    ''' <summary>
    ''' Every entry but the first is padded to ten characters for fixed-width display; edits should
    ''' keep that width.
    ''' </summary>
    Public TEMPSOURCE() As String = New String(5) {"PT1000/NTC", "NTC22K    ", "PT1000    ", "PT100     ", "Other CH  ", "Fixed Temp"}
    Public PHBUFFER() As String = New String(8) {"MT_9", "MT_10", "NISTTECH", "NISTSTD", "HACH", "CIBA", "MERCK", "WTW", "None"}
    Public AUTOORMANUAL_1() As String = New String(1) {"Auto", "Manual"}
    Public PRESSUREUNIT() As String = New String(4) {"mmHg", "KPa", "mbar", "hPa", "psi"}


    '                                       cond/res/tds      %conc    temp_C&F ph_mV    Do_v/i         O3
    Public MEASUREMODE() As String = New String(75) {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pHCAL", "CO2CAL", " °C", " °F", " pH ", "VoltspH", "VoltsO2", "AmpsO2", "AmpsO2", "g/L O2(v)", "g/L O2(i)", "O2(v) ", "O2(i) ", "O2(i) ", "%sat (v)", "%sat(i)", "%sat(i)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "None", "%H3PO4", "%HNO3", "Amps O3", "None", "%O2", _
                                                     "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", _
                                                     "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", _
                                                     "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", _
                                                     "None", "Amps O3", "None", "None", "None", "None", "None", "None"}

    ''' <summary>
    ''' Each entry is padded to five characters; the order here differs from AOUTUNIT, so range
    ''' codes are not interchangeable between them.
    ''' </summary>
    Public MEASURERANGE() As String = New String(11) {"auto ", "nano ", "micro", "milli", "mega ", "kilo ", "ppk  ", "ppm  ", "ppb  ", "ppt  ", "     ", "units"}
    Public COMPENSATION() As String = New String(11) {"None        ", "Standard    ", "Light 84    ", "Std 75°C    ", "Linear      ", "Glycol 50%  ", "Glycol 100% ", "Cation      ", "Alcohol     ", "Ammonia     ", "Nat H2O     ", "Lin20℃       "}   ' (Use CHR for ° with 180db)  'changeRev 300 (Cation, Alcohol, Ammonia, Nat h20, linear 20℃)
    Public DISPLAYLINE() As String = New String(3) {"Line1", "Line2", "Line3", "Line4"}
    Public AOUTSIGFLOW2() As String = New String(8) {"A", "a", "B", "b", "C", "c", "D", "d", "None"}     'M200 analog output 2 only.
    Public AOUTMEASURE() As String = New String(4) {"a", "b", "c", "d", "  "}
    Public AOUTALARM() As String = New String(2) {"Off", "3.6mA", "22.0mA"}
    Public AOUTTYPE() As String = New String(3) {"Normal", "Bilinear", "Auto", "Log"}
    Public AOUTRANGE() As String = New String(1) {"0-20", "4-20"}
    ''' <summary>
    ''' "micro" is index 0 here but index 2 in MEASURERANGE, so converting between the two tables
    ''' needs the text, not the number.
    ''' </summary>
    Public AOUTUNIT() As String = New String(9) {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"}
    Public AOUTHOLD() As String = New String(1) {"Last ", "Fixed"}
    Public AOUTSIG() As String = New String(7) {"1", "2", "3", "4", "5", "6", "7", "8"}
    ''' <summary>
    ''' Indices 0–5 match SPTYPE, while 6 and 7 carry different text, so the two tables render the
    ''' same code differently.
    ''' </summary>
    Public SPTYPE_1() As String = New String(7) {"Off", "High", "Low", "Outside", "Between", "%USP", "EP PW", "EPWPI"}

    Public RELAYHOLD() As String = New String(2) {"Off", "Last", "On "}
    Public RELAYSTATE() As String = New String(1) {"Normal", "Invert"}
    Public PIDAUTOMANUAL() As String = New String(1) {"Auto", "Manual"}
    ''' <summary>
    ''' Here "None" is the last entry (index 4), whereas SPSIGNAL puts its blank at index 0, so the
    ''' same letter has a code one lower in this table.
    ''' </summary>
    Public PIDONSIGNAL() As String = New String(4) {" a ", " b ", " c ", " d ", "None"}

    ''' <summary>
    ''' "None" is index 8, after the eight alternating upper- and lower-case flow signals.
    ''' </summary>
    Public PIDONFLOWSIGNAL() As String = New String(8) {"A", " a ", "B", " b ", "C", " c ", "D", " d ", "None"}
    Public PIDMODE_1() As String = New String(1) {"Relay", "Analog"}
    Public PIDRELAYMODE() As String = New String(1) {"Pulse Length", "Pulse Frequency"}

End Module

''' <summary>
''' Wraps the Win32 FormatMessage call so a failed API call can be reported as text.
''' </summary>
NotInheritable Class Debugging
    ''' <summary>
    ''' Declare Auto picks the ANSI or Unicode entry point for the platform; the caller relies on
    ''' the API writing the message into the string passed as lpBuffer.
    ''' </summary>
    Public Declare Auto Function FormatMessage Lib "kernel32.dll" (ByVal dwFlags As Integer, ByRef lpSource As Long, ByVal dwMessageId As Integer, _
        ByVal dwLanguageZId As Integer, ByVal lpBuffer As String, ByVal nSize As Integer, ByVal Arguments As Integer) As Integer
    ''' <summary>
    ''' Asks FormatMessage to look the error code up in the system message table.
    ''' </summary>
    Public Const FORMAT_MESSAGE_FROM_SYSTEM As Short = &H1000S

    ''' <summary>
    ''' Reads the caller's last Win32 error and returns it as a block of text starting with
    ''' functionName; the argument is only read, despite being ByRef.
    ''' </summary>
    Friend Function ResultOfAPICall(ByRef functionName As String) As String
        Dim messageSize As Integer
        Dim lastDLLError As Integer
        Dim resBuffer As String = ""
        ' 129 null characters with 128 passed as nSize leaves one spare slot beyond the longest
        ' message allowed.
        resBuffer = New String(Chr(0), 128 + 1)
        ' Read before FormatMessage is called, so the reported code is the error from the caller's
        ' last API call, not one set by the message lookup itself.
        lastDLLError = System.Runtime.InteropServices.Marshal.GetLastWin32Error()
        ' Language 0 lets the system choose the message language; the return value is the number
        ' of characters written, or 0 if no message was found.
        messageSize = FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0, lastDLLError, 0, resBuffer, 128, 0)
        ' Drops the unused nulls; if messageSize is 0 the buffer becomes an empty string.
        resBuffer = resBuffer.Substring(0, messageSize)
        ' System messages end in CR LF, which this strips; e.g. a 44-character result loses its
        ' last two characters from position 42. Results of two characters or fewer are left as
        ' they are.
        If (messageSize > 2) Then
            resBuffer = resBuffer.Remove(messageSize - 2, 2)
        End If
        ' The result starts with a line break so it can be appended to existing log text.
        resBuffer = vbCrLf & functionName & vbCrLf & "Result = " & resBuffer & vbCrLf
        ResultOfAPICall = resBuffer
    End Function
End Class
