''' <summary>
''' Mode, range and unit conversion data of the C300 and M200 windows, written once here and
''' given to each window's table fields by its FillConversionTables. Each ...MODES list is a
''' PC->meter table: item i of a mode list is sent as the meter mode code list(i), whose text is
''' MEASUREMODE(code). Each ...RANGES list does the same for a range list and MEASURERANGE. The
''' meter->PC tables are the inverses, built by SetTables, so a code read back selects the item
''' it was sent from.
''' </summary>
Module ConversionTables

    ' Mode lists. "None" is sent as 45, a code every range handler lists as having no range.
    Public PHMODES() As Byte = New Byte() {12, 13, 14, 15, 45}
    ' Two-channel conductivity adds %Rej, pH CAL and CO2 CAL to the one-channel (Model1) list.
    Public CONDMODES() As Byte = New Byte() {0, 1, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 33, 34, 45}
    Public CONDMODES_MODEL1() As Byte = New Byte() {0, 1, 3, 4, 5, 7, 8, 9, 12, 13, 33, 34, 45}
    ' Models 14 and 15 give code 34 the pH volt ranges, so their conductivity lists leave out
    ' %HNO3 (34).
    Public CONDMODESISM() As Byte = New Byte() {0, 1, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 33, 45}
    Public CONDMODESISM_MODEL1() As Byte = New Byte() {0, 1, 3, 4, 5, 7, 8, 9, 12, 13, 33, 45}
    Public O2IMODES() As Byte = New Byte() {12, 13, 17, 20, 22, 25, 37, 45}
    Public O2IMODES_VALRAFEN() As Byte = New Byte() {12, 13, 18, 20, 23, 26, 37, 45}
    Public O2VMODES() As Byte = New Byte() {12, 13, 16, 19, 21, 24, 37, 45}
    Public O3MODES() As Byte = New Byte() {12, 13, 27, 28, 69, 45}
    Public AUTOMODES() As Byte = New Byte() {0, 1, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 18, 20, 23, 26, 33, 37, 45}
    ' M200's own lists (M200.MeasurementModeLists.vb): ORP is code 34, as its range handlers read it.
    Public M200ORPMODES() As Byte = New Byte() {34, 45}
    Public M200AUTOMODES() As Byte = New Byte() {0, 1, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 18, 20, 23, 26, 33, 34, 37, 34, 45}
    ' a/c, a-c, a+c, None: 29 + index, as the mode handlers compute it.
    Public MIXMODES() As Byte = New Byte() {29, 30, 31, 32}

    ' Range lists, in the order of the range handlers' items.
    Public RESRANGES() As Byte = New Byte() {0, 4, 5, 11}
    Public CONDRANGES() As Byte = New Byte() {0, 1, 2, 3, 11}
    Public TDSRANGES() As Byte = New Byte() {0, 6, 7, 8}
    Public VOLTRANGES() As Byte = New Byte() {3, 11}
    Public GLO2RANGES() As Byte = New Byte() {0, 2, 3}
    Public O2RANGES() As Byte = New Byte() {0, 7, 8, 9}
    Public O3RANGES() As Byte = New Byte() {0, 7, 8}

    ' Unit codes of BWCheckUnitForSPValue and AOUTUNIT: the letter sent after a value, and the
    ' factor ConvertStringToDouble applied for that letter ("k", "Z", "z" and "t" are not scaled).
    Public UNITTEXT() As String = New String() {"u", "m", "", "K", "M", "n", "k", "Z", "z", "t"}
    Public UNITFACTOR() As Double = New Double() {C300.MICRO, C300.MILLI, 1, C300.KILLO, C300.MEGA, C300.NANO, 1, 1, 1, 1}

    ''' <summary>
    ''' Makes List the PC->meter table and its inverse, sized for every meter code (Codes entries),
    ''' the meter->PC table. Codes not in List give position 0.
    ''' </summary>
    Public Sub SetTables(ByVal List() As Byte, ByRef PCToMeter() As Byte, ByRef MeterToPC() As Byte, ByVal Codes As Integer)
        Dim i As Integer
        PCToMeter = List
        ReDim MeterToPC(Codes - 1)
        For i = 0 To List.Length - 1
            MeterToPC(List(i)) = CByte(i)
        Next i
    End Sub

End Module
