' Declares, as one part of the partial Form class C300, the controls of a tabbed window and the
' state behind them. The controls include a TabControl with seven TabPage fields, Get/Send button
' pairs for groups of settings, three System.Timers.Timer fields and file dialogs. The private
' state is made up of per-channel arrays, scalar settings and Byte lookup tables. No methods
' appear here, and every field starts at its type's default (Nothing, 0 or False), so arrays must
' be allocated and strings assigned before use. Because the class is Partial, every member here is
' shared with the rest of C300 and cannot be declared again there.
Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' components is typed as the IContainer interface and, like every reference field here, holds
    ''' Nothing until something assigns it, so code that adds to it or disposes it has to allow for
    ''' Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class bind to the control's events with Handles clauses.
    ''' Assigning a different object to a WithEvents field makes the language detach those handlers
    ''' from the old object and attach them to the new one. Friend access exposes each field to all
    ''' code in the same assembly.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' These four TextBoxes share the stem a and differ in the cell/temp and m/a parts. The
    ''' matching b set (bcellm, bcella, btempm, btempa), btemp and atemp are declared further down,
    ''' because declaration order inside a VB class has no effect.
    ''' </summary>
    Friend WithEvents acellm As System.Windows.Forms.TextBox
    Friend WithEvents acella As System.Windows.Forms.TextBox
    Friend WithEvents atempm As System.Windows.Forms.TextBox
    Friend WithEvents atempa As System.Windows.Forms.TextBox
    ''' <summary>
    ''' atempsource and the a-prefixed combo boxes below give one ComboBox per setting for letter a.
    ''' The b, c and d sets of mode, range, comp and average follow, but only a and b have a
    ''' temp-source box (btempsource sits near TabC300), so code looping over letters cannot assume
    ''' every setting exists four times.
    ''' </summary>
    Friend WithEvents atempsource As System.Windows.Forms.ComboBox
    Friend WithEvents amode As System.Windows.Forms.ComboBox
    Friend WithEvents arange As System.Windows.Forms.ComboBox
    Friend WithEvents acomp As System.Windows.Forms.ComboBox
    Friend WithEvents aaverage As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' msend and mget are the first of several Get/Send Button pairs, the others being
    ''' channel_get/channel_send, dispget/dispsend, doget/dosend, SPGet/SPSend, relayget/relaysend,
    ''' alarmget/alarmsend and pidget/pidsend. Each is a plain Button field, so its click behaviour
    ''' comes only from handlers bound to it by Handles or AddHandler.
    ''' </summary>
    Friend WithEvents msend As System.Windows.Forms.Button
    Friend WithEvents mget As System.Windows.Forms.Button
    Friend WithEvents bmode As System.Windows.Forms.ComboBox
    Friend WithEvents brange As System.Windows.Forms.ComboBox
    Friend WithEvents bcomp As System.Windows.Forms.ComboBox
    Friend WithEvents baverage As System.Windows.Forms.ComboBox
    Friend WithEvents cmode As System.Windows.Forms.ComboBox
    Friend WithEvents crange As System.Windows.Forms.ComboBox
    Friend WithEvents ccomp As System.Windows.Forms.ComboBox
    Friend WithEvents caverage As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' VB identifiers ignore case, so label_hello and Label_model are matched regardless of
    ''' capitals, and a new control named Label_Hello would collide with label_hello.
    ''' </summary>
    Friend WithEvents label_hello As System.Windows.Forms.Label
    Friend WithEvents Label_model As System.Windows.Forms.Label
    ''' <summary>
    ''' LMeasure__b has two underscores and LMeasure_B has one, and that underscore count is the
    ''' only thing keeping them apart. Since VB ignores case, renaming either one to LMeasure_b
    ''' would clash with LMeasure_B. The same applies to LMeasure__a and LMeasure_A.
    ''' </summary>
    Friend WithEvents LMeasure__b As System.Windows.Forms.Label
    Friend WithEvents LMeasure_B As System.Windows.Forms.Label
    Friend WithEvents LMeasure__a As System.Windows.Forms.Label
    Friend WithEvents LMeasure_A As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents LabelB As System.Windows.Forms.Label
    ''' <summary>
    ''' Lable_a keeps this spelling, so a search for Label_a will not find it. LA below is a
    ''' separate Label.
    ''' </summary>
    Friend WithEvents Lable_a As System.Windows.Forms.Label
    Friend WithEvents LA As System.Windows.Forms.Label
    Friend WithEvents SendButton As System.Windows.Forms.Button
    ''' <summary>
    ''' interval is a TextBox, so what it holds is text until parsed. Integer.Parse and Double.Parse
    ''' throw FormatException on an empty or non-numeric entry, while TryParse returns False and
    ''' leaves the result at 0.
    ''' </summary>
    Friend WithEvents interval As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    ''' <summary>
    ''' cbSaveComments and savecomments are two separate Buttons whose spellings differ beyond case,
    ''' so VB treats them as unrelated names.
    ''' </summary>
    Friend WithEvents cbSaveComments As System.Windows.Forms.Button
    Friend WithEvents datasaved As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents savecomments As System.Windows.Forms.Button
    Friend WithEvents datalogbutton As System.Windows.Forms.Button
    Friend WithEvents comments As System.Windows.Forms.TextBox
    Friend WithEvents daverage As System.Windows.Forms.ComboBox
    Friend WithEvents dcomp As System.Windows.Forms.ComboBox
    Friend WithEvents drange As System.Windows.Forms.ComboBox
    Friend WithEvents dmode As System.Windows.Forms.ComboBox
    Friend WithEvents btemp As System.Windows.Forms.TextBox
    Friend WithEvents btempa As System.Windows.Forms.TextBox
    Friend WithEvents btempm As System.Windows.Forms.TextBox
    Friend WithEvents bcella As System.Windows.Forms.TextBox
    Friend WithEvents bcellm As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    ''' <summary>
    ''' There are two name TextBoxes here against four private strings, sName to sName_3, further
    ''' down. The strings start as Nothing, so calling members such as Length on them throws
    ''' NullReferenceException until they are assigned.
    ''' </summary>
    Friend WithEvents name1 As System.Windows.Forms.TextBox
    Friend WithEvents name2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' datalogtimer, tmrDelay and SystemTimer are System.Timers.Timer rather than the Windows Forms
    ''' timer. Unless SynchronizingObject is set to a control, Elapsed runs on a thread-pool thread,
    ''' so handlers that touch controls need Invoke or BeginInvoke. A handler slower than Interval
    ''' can also overlap the next Elapsed. Setting Interval to zero or less throws
    ''' ArgumentException.
    ''' </summary>
    Friend WithEvents datalogtimer As System.Timers.Timer
    Friend WithEvents tmrDelay As System.Timers.Timer
    ''' <summary>
    ''' A file dialog's FileName is meaningful only after ShowDialog returns DialogResult.OK. On
    ''' Cancel it is not a new user choice.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents command As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SystemTimer As System.Timers.Timer
    Friend WithEvents channel_send As System.Windows.Forms.Button
    Friend WithEvents channel_get As System.Windows.Forms.Button
    Friend WithEvents btempsource As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Pages in TabC300.TabPages appear in the order they are added, not in the order the seven
    ''' TabPage fields are declared further down. SelectedIndex is an Integer and is -1 when no page
    ''' is selected.
    ''' </summary>
    Friend WithEvents TabC300 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' alinear to dlinear are the one TextBox per letter for this item. The private Double array
    ''' dCompLinearValue carries a similar name but is declared without bounds.
    ''' </summary>
    Friend WithEvents alinear As System.Windows.Forms.TextBox
    Friend WithEvents blinear As System.Windows.Forms.TextBox
    Friend WithEvents clinear As System.Windows.Forms.TextBox
    Friend WithEvents dlinear As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    ''' <summary>
    ''' achannel to dchannel complete a four-letter set like mode, range, comp and average. Their
    ''' SelectedIndex is an Integer that is -1 with no selection.
    ''' </summary>
    Friend WithEvents achannel As System.Windows.Forms.ComboBox
    Friend WithEvents bchannel As System.Windows.Forms.ComboBox
    Friend WithEvents cchannel As System.Windows.Forms.ComboBox
    Friend WithEvents dchannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    ''' <summary>
    ''' Ten TextBoxes exist for each of the prefixes char and chbr: numbers 1 to 5, each with an m
    ''' and an a suffix, declared out of order (char3m here, char3a further down). The private
    ''' strings sChAR1m to sChAR5a and sChBR1m to sChBR5a mirror these names one to one, twenty in
    ''' all.
    ''' </summary>
    Friend WithEvents chbr5a As System.Windows.Forms.TextBox
    Friend WithEvents chbr5m As System.Windows.Forms.TextBox
    Friend WithEvents char5a As System.Windows.Forms.TextBox
    Friend WithEvents char5m As System.Windows.Forms.TextBox
    Friend WithEvents chbr4a As System.Windows.Forms.TextBox
    Friend WithEvents chbr4m As System.Windows.Forms.TextBox
    Friend WithEvents char4m As System.Windows.Forms.TextBox
    Friend WithEvents char3m As System.Windows.Forms.TextBox
    Friend WithEvents chbr2a As System.Windows.Forms.TextBox
    Friend WithEvents chbr2m As System.Windows.Forms.TextBox
    Friend WithEvents char2a As System.Windows.Forms.TextBox
    Friend WithEvents char2m As System.Windows.Forms.TextBox
    Friend WithEvents chbr1a As System.Windows.Forms.TextBox
    Friend WithEvents char1a As System.Windows.Forms.TextBox
    Friend WithEvents chbr1m As System.Windows.Forms.TextBox
    Friend WithEvents char1m As System.Windows.Forms.TextBox
    Friend WithEvents char4a As System.Windows.Forms.TextBox
    Friend WithEvents chbr3a As System.Windows.Forms.TextBox
    Friend WithEvents char3a As System.Windows.Forms.TextBox
    Friend WithEvents chbr3m As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Sensor type appears in three forms with different types: these ComboBoxes, the Byte fields
    ''' channelASensorType and channelBSensorType, and the Strings sASensorType and sBSensorType.
    ''' Moving a value between them always needs a conversion.
    ''' </summary>
    Friend WithEvents chbsensortype As System.Windows.Forms.ComboBox
    Friend WithEvents chasensortype As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The private Byte field with a matching name is spelled iBackLihgt, so a search for
    ''' iBackLight finds nothing.
    ''' </summary>
    Friend WithEvents backlight As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' There are four rows, each with a sig and a resolution ComboBox, declared from line4 down to
    ''' line1. The Byte arrays iDisplayOnMeasurement and iDisplayResolution are declared without
    ''' bounds and must be given a length before they are indexed.
    ''' </summary>
    Friend WithEvents line4resolution As System.Windows.Forms.ComboBox
    Friend WithEvents line4sig As System.Windows.Forms.ComboBox
    Friend WithEvents line3resolution As System.Windows.Forms.ComboBox
    Friend WithEvents line3sig As System.Windows.Forms.ComboBox
    Friend WithEvents line2resolution As System.Windows.Forms.ComboBox
    Friend WithEvents line2sig As System.Windows.Forms.ComboBox
    Friend WithEvents line1resolution As System.Windows.Forms.ComboBox
    Friend WithEvents line1sig As System.Windows.Forms.ComboBox
    Friend WithEvents dispget As System.Windows.Forms.Button
    Friend WithEvents dispsend As System.Windows.Forms.Button
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    ''' <summary>
    ''' Seven TextBox pairs cover letters a and b with the endings ta, tb, tc, vs, vo, is and io.
    ''' The private strings with similar names end in a where these boxes end in o (sChAVa against
    ''' chavo, sChAIa against chaio), so a search by suffix misses the match.
    ''' </summary>
    Friend WithEvents chbtc As System.Windows.Forms.TextBox
    Friend WithEvents chatc As System.Windows.Forms.TextBox
    Friend WithEvents chbtb As System.Windows.Forms.TextBox
    Friend WithEvents chatb As System.Windows.Forms.TextBox
    Friend WithEvents chbta As System.Windows.Forms.TextBox
    Friend WithEvents chata As System.Windows.Forms.TextBox
    Friend WithEvents chbvo As System.Windows.Forms.TextBox
    Friend WithEvents chavo As System.Windows.Forms.TextBox
    Friend WithEvents chbvs As System.Windows.Forms.TextBox
    Friend WithEvents chavs As System.Windows.Forms.TextBox
    Friend WithEvents chbio As System.Windows.Forms.TextBox
    Friend WithEvents chaio As System.Windows.Forms.TextBox
    Friend WithEvents chbis As System.Windows.Forms.TextBox
    Friend WithEvents chais As System.Windows.Forms.TextBox
    ''' <summary>
    ''' aout1 to aout4 each have an s and an o TextBox, eight in all, split between here and the
    ''' block near Label208. The eight private strings sA1Slope to sA4Offset follow the same 1 to 4
    ''' numbering.
    ''' </summary>
    Friend WithEvents aout2o As System.Windows.Forms.TextBox
    Friend WithEvents aout2s As System.Windows.Forms.TextBox
    Friend WithEvents aout1o As System.Windows.Forms.TextBox
    Friend WithEvents aout1s As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    ''' <summary>
    ''' charrcs, charrca, chbrrcs and chbrrca, followed by chargs, charga, chbrgs and chbrga,
    ''' complete the per-letter a and b TextBoxes. charrcs and chargs differ only by the letters rc,
    ''' so an edit aimed at one can easily hit the other.
    ''' </summary>
    Friend WithEvents chbrrca As System.Windows.Forms.TextBox
    Friend WithEvents charrca As System.Windows.Forms.TextBox
    Friend WithEvents chbrrcs As System.Windows.Forms.TextBox
    Friend WithEvents charrcs As System.Windows.Forms.TextBox
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents chbrga As System.Windows.Forms.TextBox
    Friend WithEvents charga As System.Windows.Forms.TextBox
    Friend WithEvents chbrgs As System.Windows.Forms.TextBox
    Friend WithEvents chargs As System.Windows.Forms.TextBox
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    ''' <summary>
    ''' There is one TextBox each for these two pressures. The related private fields are arrays:
    ''' dAtmPressure and dProPressure are Double, while iAtmUnit and iProUnit are Byte, so a single
    ''' box value has to be placed at a chosen index.
    ''' </summary>
    Friend WithEvents atmpressure As System.Windows.Forms.TextBox
    Friend WithEvents propressure As System.Windows.Forms.TextBox
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents doget As System.Windows.Forms.Button
    Friend WithEvents dosend As System.Windows.Forms.Button
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents Label192 As System.Windows.Forms.Label
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents Label239 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Label261 As System.Windows.Forms.Label
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents Label263 As System.Windows.Forms.Label
    Friend WithEvents Label260 As System.Windows.Forms.Label
    ''' <summary>
    ''' ComboBox.SelectedIndex is -1 when no item is selected, and converting -1 to a Byte field
    ''' such as iErrorDisplay raises OverflowException. An empty selection therefore has to be
    ''' handled before any such assignment.
    ''' </summary>
    Friend WithEvents errordisplay As System.Windows.Forms.ComboBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    ''' <summary>
    ''' The a1 and a2 controls form two parallel sets: fixedvalue, hold, decade, min, mid, max,
    ''' _unit, range, type, err and sig. The private arrays dAoutMin, dAoutMid, dAoutMax,
    ''' dAoutHoldOnFixedValue, iAoutUnit, bAoutRange, bAoutType, bAoutErr, iAoutSignal, bAoutDecade
    ''' and bAoutHoldType carry similar names and are declared without bounds.
    ''' </summary>
    Friend WithEvents a2fixedvalue As System.Windows.Forms.TextBox
    Friend WithEvents a1fixedvalue As System.Windows.Forms.TextBox
    Friend WithEvents a2hold As System.Windows.Forms.ComboBox
    Friend WithEvents a1hold As System.Windows.Forms.ComboBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Decade As System.Windows.Forms.Label
    Friend WithEvents a2decade As System.Windows.Forms.ComboBox
    Friend WithEvents a1decade As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These min, mid and max boxes hold text. CDbl and Double.Parse follow the current Windows
    ''' culture, so with a comma decimal separator Double.Parse("1.5") returns 15. Val ignores
    ''' culture and stops at the first character it cannot read, so Val("1,5") returns 1.
    ''' </summary>
    Friend WithEvents a2max As System.Windows.Forms.TextBox
    Friend WithEvents a2mid As System.Windows.Forms.TextBox
    Friend WithEvents a2min As System.Windows.Forms.TextBox
    Friend WithEvents a1max As System.Windows.Forms.TextBox
    Friend WithEvents a1mid As System.Windows.Forms.TextBox
    Friend WithEvents a1min As System.Windows.Forms.TextBox
    Friend WithEvents a2_unit As System.Windows.Forms.ComboBox
    Friend WithEvents a2range As System.Windows.Forms.ComboBox
    Friend WithEvents a2type As System.Windows.Forms.ComboBox
    Friend WithEvents a2err As System.Windows.Forms.ComboBox
    Friend WithEvents a2sig As System.Windows.Forms.ComboBox
    Friend WithEvents a1_unit As System.Windows.Forms.ComboBox
    Friend WithEvents a1range As System.Windows.Forms.ComboBox
    Friend WithEvents a1type As System.Windows.Forms.ComboBox
    Friend WithEvents a1err As System.Windows.Forms.ComboBox
    Friend WithEvents a1sig As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents SPGet As System.Windows.Forms.Button
    Friend WithEvents SPSend As System.Windows.Forms.Button
    ''' <summary>
    ''' There are four setpoint rows, each with sig, tp, v, v2, r, error and _unit controls. v and
    ''' v2 are TextBoxes and the rest are ComboBoxes. MAX_SETPOINTS is 7, so an array ReDimmed with
    ''' it as upper bound has eight slots, 0 to 7, against the four rows of controls here.
    ''' </summary>
    Friend WithEvents sp4v2 As System.Windows.Forms.TextBox
    Friend WithEvents sp3v2 As System.Windows.Forms.TextBox
    Friend WithEvents sp2v2 As System.Windows.Forms.TextBox
    Friend WithEvents sp1v2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents sp1_unit As System.Windows.Forms.ComboBox
    Friend WithEvents sp4_unit As System.Windows.Forms.ComboBox
    Friend WithEvents sp3_unit As System.Windows.Forms.ComboBox
    Friend WithEvents sp2_unit As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents sp4error As System.Windows.Forms.ComboBox
    Friend WithEvents sp3error As System.Windows.Forms.ComboBox
    Friend WithEvents sp2error As System.Windows.Forms.ComboBox
    Friend WithEvents sp1error As System.Windows.Forms.ComboBox
    Friend WithEvents sp4r As System.Windows.Forms.ComboBox
    Friend WithEvents sp3r As System.Windows.Forms.ComboBox
    Friend WithEvents sp2r As System.Windows.Forms.ComboBox
    Friend WithEvents sp1r As System.Windows.Forms.ComboBox
    Friend WithEvents sp4v As System.Windows.Forms.TextBox
    Friend WithEvents sp3v As System.Windows.Forms.TextBox
    Friend WithEvents sp2v As System.Windows.Forms.TextBox
    Friend WithEvents sp1v As System.Windows.Forms.TextBox
    Friend WithEvents sp4tp As System.Windows.Forms.ComboBox
    Friend WithEvents sp3tp As System.Windows.Forms.ComboBox
    Friend WithEvents sp2tp As System.Windows.Forms.ComboBox
    Friend WithEvents sp1tp As System.Windows.Forms.ComboBox
    Friend WithEvents sp4sig As System.Windows.Forms.ComboBox
    Friend WithEvents sp3sig As System.Windows.Forms.ComboBox
    Friend WithEvents sp2sig As System.Windows.Forms.ComboBox
    Friend WithEvents sp1sig As System.Windows.Forms.ComboBox
    Friend WithEvents OV As System.Windows.Forms.Label
    Friend WithEvents relay As System.Windows.Forms.Label
    Friend WithEvents type As System.Windows.Forms.Label
    Friend WithEvents signal As System.Windows.Forms.Label
    Friend WithEvents r4 As System.Windows.Forms.Label
    Friend WithEvents r3 As System.Windows.Forms.Label
    Friend WithEvents r2 As System.Windows.Forms.Label
    Friend WithEvents r1 As System.Windows.Forms.Label
    ''' <summary>
    ''' r2hold to r4hold are declared here and r1hold further down beside Label264. All four are
    ''' ComboBoxes, as are r1state to r4state, while r1h to r4h and r1delay to r4delay are
    ''' TextBoxes. MAX_RELAYS is 5, so an array bounded by it has six slots, 0 to 5.
    ''' </summary>
    Friend WithEvents r4hold As System.Windows.Forms.ComboBox
    Friend WithEvents r3hold As System.Windows.Forms.ComboBox
    Friend WithEvents r2hold As System.Windows.Forms.ComboBox
    Friend WithEvents relayget As System.Windows.Forms.Button
    Friend WithEvents relaysend As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents r4state As System.Windows.Forms.ComboBox
    Friend WithEvents r3state As System.Windows.Forms.ComboBox
    Friend WithEvents r2state As System.Windows.Forms.ComboBox
    Friend WithEvents r1state As System.Windows.Forms.ComboBox
    Friend WithEvents r4h As System.Windows.Forms.TextBox
    Friend WithEvents r3h As System.Windows.Forms.TextBox
    Friend WithEvents r2h As System.Windows.Forms.TextBox
    Friend WithEvents r1h As System.Windows.Forms.TextBox
    Friend WithEvents r4delay As System.Windows.Forms.TextBox
    Friend WithEvents r3delay As System.Windows.Forms.TextBox
    Friend WithEvents r2delay As System.Windows.Forms.TextBox
    Friend WithEvents r1delay As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents re As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents r1hold As System.Windows.Forms.ComboBox
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents Label265 As System.Windows.Forms.Label
    Friend WithEvents Label266 As System.Windows.Forms.Label
    Friend WithEvents Label267 As System.Windows.Forms.Label
    Friend WithEvents Label268 As System.Windows.Forms.Label
    Friend WithEvents Label269 As System.Windows.Forms.Label
    Friend WithEvents setpointgroup As System.Windows.Forms.GroupBox
    Friend WithEvents phgroup As System.Windows.Forms.GroupBox
    Friend WithEvents dogroup As System.Windows.Forms.GroupBox
    Friend WithEvents displaygroup As System.Windows.Forms.GroupBox
    Friend WithEvents measurementgroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Letters a and b each get a pht TextBox and a phmt ComboBox. There is no c or d pair.
    ''' </summary>
    Friend WithEvents chbpht As System.Windows.Forms.TextBox
    Friend WithEvents chbphmt As System.Windows.Forms.ComboBox
    Friend WithEvents chapht As System.Windows.Forms.TextBox
    Friend WithEvents chaphmt As System.Windows.Forms.ComboBox
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents aout4o As System.Windows.Forms.TextBox
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents aout4s As System.Windows.Forms.TextBox
    Friend WithEvents aout3o As System.Windows.Forms.TextBox
    Friend WithEvents aout3s As System.Windows.Forms.TextBox
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents Label212 As System.Windows.Forms.Label
    ''' <summary>
    ''' fchatype to fchdtype give one ComboBox per letter, a to d.
    ''' </summary>
    Friend WithEvents fchdtype As System.Windows.Forms.ComboBox
    Friend WithEvents fchctype As System.Windows.Forms.ComboBox
    Friend WithEvents fchbtype As System.Windows.Forms.ComboBox
    Friend WithEvents fchatype As System.Windows.Forms.ComboBox
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents Label216 As System.Windows.Forms.Label
    Friend WithEvents Label217 As System.Windows.Forms.Label
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents Label219 As System.Windows.Forms.Label
    Friend WithEvents Label215 As System.Windows.Forms.Label
    Friend WithEvents Label220 As System.Windows.Forms.Label
    Friend WithEvents Label221 As System.Windows.Forms.Label
    Friend WithEvents Label222 As System.Windows.Forms.Label
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents Label224 As System.Windows.Forms.Label
    Friend WithEvents Label225 As System.Windows.Forms.Label
    Friend WithEvents Label226 As System.Windows.Forms.Label
    Friend WithEvents Label227 As System.Windows.Forms.Label
    Friend WithEvents Label229 As System.Windows.Forms.Label
    Friend WithEvents Meter_Setup As System.Windows.Forms.TabPage
    Friend WithEvents Aout_Sp_Relay As System.Windows.Forms.TabPage
    Friend WithEvents Datalog As System.Windows.Forms.TabPage
    Friend WithEvents Service As System.Windows.Forms.TabPage
    Friend WithEvents Flow_Parameter As System.Windows.Forms.TabPage
    Friend WithEvents Measurements As System.Windows.Forms.TabPage
    Friend WithEvents Flow_Measurements As System.Windows.Forms.TabPage
    Friend WithEvents flowmeasurements As System.Windows.Forms.GroupBox
    Friend WithEvents totalflow As System.Windows.Forms.GroupBox
    Friend WithEvents Label288 As System.Windows.Forms.Label
    Friend WithEvents Label289 As System.Windows.Forms.Label
    Friend WithEvents Label290 As System.Windows.Forms.Label
    Friend WithEvents Label291 As System.Windows.Forms.Label
    Friend WithEvents Label292 As System.Windows.Forms.Label
    Friend WithEvents Label293 As System.Windows.Forms.Label
    Friend WithEvents Label294 As System.Windows.Forms.Label
    Friend WithEvents Label295 As System.Windows.Forms.Label
    Friend WithEvents Label284 As System.Windows.Forms.Label
    Friend WithEvents Label285 As System.Windows.Forms.Label
    Friend WithEvents Label286 As System.Windows.Forms.Label
    Friend WithEvents Label287 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label252 As System.Windows.Forms.Label
    Friend WithEvents Label253 As System.Windows.Forms.Label
    Friend WithEvents Label277 As System.Windows.Forms.Label
    Friend WithEvents Label305 As System.Windows.Forms.Label
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents Label360 As System.Windows.Forms.Label
    Friend WithEvents Label361 As System.Windows.Forms.Label
    Friend WithEvents Label362 As System.Windows.Forms.Label
    Friend WithEvents Label365 As System.Windows.Forms.Label
    Friend WithEvents Label366 As System.Windows.Forms.Label
    Friend WithEvents Label369 As System.Windows.Forms.Label
    Friend WithEvents Label370 As System.Windows.Forms.Label
    Friend WithEvents Label405 As System.Windows.Forms.Label
    Friend WithEvents Label406 As System.Windows.Forms.Label
    Friend WithEvents Label407 As System.Windows.Forms.Label
    Friend WithEvents Label408 As System.Windows.Forms.Label
    Friend WithEvents Label409 As System.Windows.Forms.Label
    Friend WithEvents Label410 As System.Windows.Forms.Label
    Friend WithEvents Label411 As System.Windows.Forms.Label
    Friend WithEvents Label412 As System.Windows.Forms.Label
    Friend WithEvents Label413 As System.Windows.Forms.Label
    Friend WithEvents Label250 As System.Windows.Forms.Label
    Friend WithEvents Label249 As System.Windows.Forms.Label
    Friend WithEvents Label248 As System.Windows.Forms.Label
    Friend WithEvents Label247 As System.Windows.Forms.Label
    ''' <summary>
    ''' These alarm ComboBoxes (rralarmf, rgalarmf, Softwaref, powerf, alarmrelay, and cellsf and
    ''' cellof further down) sit beside seven private Byte fields with similar names, iRrDiagFailure
    ''' to iCellShortFailure and iAlarmRelay. Each Byte holds only 0 to 255, so a SelectedIndex of
    ''' -1 cannot be stored there.
    ''' </summary>
    Friend WithEvents rralarmf As System.Windows.Forms.ComboBox
    Friend WithEvents rgalarmf As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents alarmget As System.Windows.Forms.Button
    Friend WithEvents alarmsend As System.Windows.Forms.Button
    Friend WithEvents Softwaref As System.Windows.Forms.ComboBox
    Friend WithEvents powerf As System.Windows.Forms.ComboBox
    Friend WithEvents alarmrelay As System.Windows.Forms.ComboBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    ''' <summary>
    ''' cleaninterval is a Label, and the matching TextBox is cleanint. The private field
    ''' dCleanInterval is a Double, so the box text must be parsed before it is stored.
    ''' </summary>
    Friend WithEvents cleanrelay As System.Windows.Forms.ComboBox
    Friend WithEvents cleaninterval As System.Windows.Forms.Label
    Friend WithEvents cleanint As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents cleantime As System.Windows.Forms.TextBox
    Friend WithEvents pidgroup As System.Windows.Forms.GroupBox
    Friend WithEvents pidget As System.Windows.Forms.Button
    Friend WithEvents pidsend As System.Windows.Forms.Button
    Friend WithEvents pidmodegroup As System.Windows.Forms.GroupBox
    Friend WithEvents pidmoderelay As System.Windows.Forms.GroupBox
    Friend WithEvents relaymode As System.Windows.Forms.ComboBox
    Friend WithEvents Label154 As System.Windows.Forms.Label
    ''' <summary>
    ''' pulsefrequency and pulselength are TextBoxes, while iPIDPulseLength and iPIDPulseFrequency
    ''' are Integers. CInt rounds half to even, so CInt("2.5") gives 2 and CInt("3.5") gives 4,
    ''' whereas Integer.Parse("2.5") throws FormatException.
    ''' </summary>
    Friend WithEvents pulsefrequency As System.Windows.Forms.TextBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents pulselength As System.Windows.Forms.TextBox
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents secondrelay As System.Windows.Forms.ComboBox
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents firstrelay As System.Windows.Forms.ComboBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents pidmodeanalog As System.Windows.Forms.GroupBox
    Friend WithEvents secondaout As System.Windows.Forms.ComboBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents firstaout As System.Windows.Forms.ComboBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents pidmode As System.Windows.Forms.ComboBox
    Friend WithEvents pidturngroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents pidspunit As System.Windows.Forms.ComboBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents pidsig As System.Windows.Forms.ComboBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    ''' <summary>
    ''' There are eleven PID TextBoxes, from pidgain to pidconerhighx, and eleven Double fields,
    ''' from dPIDGain to dPIDCornerHighy. Their spellings differ in places (coner against Corner,
    ''' prop against Porg), so matching them needs care.
    ''' </summary>
    Friend WithEvents pidgain As System.Windows.Forms.TextBox
    Friend WithEvents pidtr As System.Windows.Forms.TextBox
    Friend WithEvents pidtd As System.Windows.Forms.TextBox
    Friend WithEvents pidspvalue As System.Windows.Forms.TextBox
    Friend WithEvents piddeadband As System.Windows.Forms.TextBox
    Friend WithEvents pidproplow As System.Windows.Forms.TextBox
    Friend WithEvents pidprophigh As System.Windows.Forms.TextBox
    Friend WithEvents pidconerlowy As System.Windows.Forms.TextBox
    Friend WithEvents pidconerlowx As System.Windows.Forms.TextBox
    Friend WithEvents pidconerhighy As System.Windows.Forms.TextBox
    Friend WithEvents pidconerhighx As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents piddisplaygroup As System.Windows.Forms.GroupBox
    Friend WithEvents piddisplay As System.Windows.Forms.ComboBox
    Friend WithEvents Label300 As System.Windows.Forms.Label
    Friend WithEvents Label301 As System.Windows.Forms.Label
    Friend WithEvents autoormanual As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' sendserialnumber and sendpartnumber are Labels, not Buttons. A Label can still raise Click,
    ''' but it cannot take keyboard focus, so it cannot be activated from the keyboard.
    ''' </summary>
    Friend WithEvents version As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents serialnumber As System.Windows.Forms.TextBox
    Friend WithEvents sendserialnumber As System.Windows.Forms.Label
    Friend WithEvents partnumber As System.Windows.Forms.TextBox
    Friend WithEvents sendpartnumber As System.Windows.Forms.Label
    Friend WithEvents atemp As System.Windows.Forms.TextBox
    Friend WithEvents cellsf As System.Windows.Forms.ComboBox
    Friend WithEvents cellof As System.Windows.Forms.ComboBox
    Friend WithEvents alarmCell2 As System.Windows.Forms.Label
    Friend WithEvents alarmCell1 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    ''' <summary>
    ''' pidrelayHold and pidaHold pair by name with the Byte fields iPIDRelayHold and iPIDAoutHold,
    ''' which cannot hold a SelectedIndex of -1.
    ''' </summary>
    Friend WithEvents pidrelayHold As System.Windows.Forms.ComboBox
    Friend WithEvents pidaHold As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents ButSysReset As System.Windows.Forms.Button

#End Region

    ''' <summary>
    ''' These limits are Byte constants. VB array bounds are inclusive, so ReDim x(MAX_SIGNALS)
    ''' creates eight elements, 0 to 7, and For i = 0 To MAX_SIGNALS visits all eight. MAX_RELAYS
    ''' (5) gives six slots, and MAX_CHANNELS and MAX_ANALOG_OUTS (3) give four each.
    ''' </summary>
    Public Const MAX_SIGNALS As Byte = 7
    Public Const MAX_SETPOINTS As Byte = 7
    Public Const MAX_RELAYS As Byte = 5
    Public Const MAX_CELL_CONST As Byte = 7
    Public Const MAX_CHANNELS As Byte = 3
    Public Const MAX_ANALOG_OUTS As Byte = 3
    Public Const MAX_MEASUREMENT As Byte = 7
    ''' <summary>
    ''' These decimal multipliers are held as Double, for example 2.5 * MILLI = 0.0025, 4.7 * MICRO
    ''' = 0.0000047 and 3 * MEGA = 3000000. A value such as 0.001 has no exact binary form, so x *
    ''' MILLI * KILLO can differ from x in the last digit, and results should be compared with a
    ''' tolerance rather than =.
    ''' </summary>
    Public Const MEGA As Double = 1000000.0
    Public Const KILLO As Double = 1000.0
    Public Const HUNDRED As Double = 100.0
    Public Const MILLI As Double = 0.001
    Public Const MICRO As Double = 0.000001
    Public Const NANO As Double = 0.000000001
    ''' <summary>
    ''' PPB has the same value as MILLI, and PPK the same as KILLO. So 250 * PPB = 0.25 and 0.4 *
    ''' PPK = 400, and swapping one name for the other changes no result.
    ''' </summary>
    Public Const PPB As Double = 0.001
    Public Const PPK As Double = 1000.0

    ''' <summary>
    ''' Each array declared with empty parentheses is Nothing until a ReDim or an array assignment
    ''' gives it a length, and indexing it before then throws NullReferenceException. Prefixes do
    ''' not always match types: iSensorConnected is a Byte array, not an Integer array.
    ''' </summary>
    Private iSensorConnected() As Byte
    Private iSensorType() As Integer
    Private iModes() As Integer
    Private iRanges() As Integer
    Private iSpSignal() As Integer
    Private iSpType() As Integer
    Private dSpValue() As Double
    Private dSpValue_2() As Double
    Private iSpUnit() As Integer
    Private bSpIgnorOver() As Byte
    Private iSpRelay() As Integer
    Private iRDelay() As Integer
    Private iRHyster() As Integer
    Private iRelayHold() As Integer
    ''' <summary>
    ''' iRHysterDecimal is a Double array despite its i prefix, while iRHyster is Integer. Assigning
    ''' 0.5 to an element of iRHyster rounds it to 0 (half to even), but iRHysterDecimal keeps 0.5.
    ''' </summary>
    Private iRHysterFlag() As Byte
    Private iRHysterDecimal() As Double
    Private iRNormal() As Byte
    Private dCellConstants() As Double
    Private dMeterCal() As Double
    Private dMeterCalLowRange() As Double
    Private iAvgMode() As Integer
    Private iCompMode() As Integer
    Private dManTemp() As Double
    Private bManTempState() As Byte
    ''' <summary>
    ''' iPassword, iPassword_1, iLanguage, iBaud, iParity and iDisplayMode are Integer. iFreq,
    ''' iCalMenuOffOn, iUSB, iCalHold, iHold, iDigitalLine1, iDigitalLine2 and iLockoutStates are
    ''' Byte despite the i prefix. A value such as 9600 fits the Integer fields but raises
    ''' OverflowException if converted to any Byte field.
    ''' </summary>
    Private iPassword As Integer
    Private iPassword_1 As Integer
    Private iLanguage As Integer
    Private iBaud As Integer
    Private iParity As Integer
    Private iFreq As Byte
    Private iCalMenuOffOn As Byte
    Private iDisplayMode As Integer
    Private iUSB As Byte
    Private iCalHold As Byte
    Private iHold As Byte
    Private iDigitalLine1 As Byte
    Private iDigitalLine2 As Byte
    Private iLockoutStates As Byte
    Private bCalKey As Byte
    Private bQuickSetup As Byte
    Private bConfigMenu As Byte
    Private bSystemMenu As Byte
    Private bPIDMenu As Byte
    Private bServiceMenu As Byte
    Private iAoutSignal() As Integer
    Private dAoutMin() As Double
    Private dAoutMax() As Double
    Private dAoutMid() As Double
    Private dAoutHoldOnFixedValue() As Double
    Private iAoutUnit() As Integer
    Private dAoutMin_1() As Double
    Private dAoutMax_1() As Double
    Private bAoutErr() As Byte
    Private bAoutType() As Byte
    Private bAoutRange() As Byte
    Private bAoutDecade() As Byte
    Private bAoutHoldType() As Byte
    ''' <summary>
    ''' iOutputTimer is an Integer, while the three following fields are Byte. So code testing them
    ''' as on/off reads 0 against non-zero, not False against True.
    ''' </summary>
    Private iOutputTimer As Integer
    Private bOutputOn As Byte
    Private bScrollOn As Byte
    Private b2MeasPerLine As Byte
    Private dCompLinearValue() As Double
    Private dAoutCalOffset() As Double
    Private dAoutCalSlope() As Double
    Private dCellMultiplier() As Double
    Private dCellAdder() As Double
    ''' <summary>
    ''' dCellTempMultipliter keeps this spelling, and a search for Multiplier finds only
    ''' dCellMultiplier.
    ''' </summary>
    Private dCellTempMultipliter() As Double
    Private dCellTempAdder() As Double
    ''' <summary>
    ''' iMeasurementOnChannel is an Integer array, while the next two display arrays are Byte
    ''' arrays. Copying a value above 255 from the first into either of the others overflows.
    ''' </summary>
    Private iMeasurementOnChannel() As Integer
    Private iDisplayOnMeasurement() As Byte
    Private iDisplayResolution() As Byte
    Private iBackLihgt As Byte
    Private sName As String
    Private sName_1 As String
    Private sName_2 As String
    Private sName_3 As String
    Private iErrorDisplay As Byte
    Private iAlarmRelay As Byte
    Private iPowerFailure As Byte
    Private iSoftwareFailure As Byte
    Private iRgDiagFailure As Byte
    Private iRrDiagFailure As Byte
    Private iCellOpenFailure As Byte
    Private iCellShortFailure As Byte
    Private iCleanRelay As Byte
    Private dCleanInterval As Double
    Private dCleanTime As Double
    ''' <summary>
    ''' iPIDSig is a Byte, while the following PID values up to dPIDCornerHighy are Doubles. The
    ''' corner points are stored as separate x and y fields rather than as pairs.
    ''' </summary>
    Private iPIDSig As Byte
    Private dPIDGain As Double
    Private dPIDTr As Double
    Private dPIDTd As Double
    Private dPIDSPValue As Double
    Private dPIDDeadBand As Double
    Private dPIDPorgLow As Double
    Private dPIDPorgHigh As Double
    Private dPIDCornerLowx As Double
    Private dPIDCornerLowy As Double
    Private dPIDCornerHighx As Double
    Private dPIDCornerHighy As Double
    ''' <summary>
    ''' Every PID selector here is a Byte except iPIDPulseLength and iPIDPulseFrequency, which are
    ''' Integer. The Byte fields accept only 0 to 255.
    ''' </summary>
    Private iPIDMode As Byte
    Private iPIDFirstRelay As Byte
    Private iPIDSecondRelay As Byte
    Private iPIDRelayMode As Byte
    Private iPIDPulseLength As Integer
    Private iPIDPulseFrequency As Integer
    Private iPIDFirstAout As Byte
    Private iPIDSecondAout As Byte
    Private iPIDFirstAoutRange As Byte
    Private iPIDSecondAoutRange As Byte
    Private iPIDAutoOrManual As Byte
    Private iPIDDisplay As Byte
    Private iPIDUnit As Byte
    Private iPIDRelayHold As Byte
    Private iPIDAoutHold As Byte
    ''' <summary>
    ''' These per-channel settings are all arrays without bounds. Their lengths are independent of
    ''' each other, so an index valid for one is not thereby valid for another.
    ''' </summary>
    Private dIP() As Double
    Private dSTC() As Double
    Private dSalinity() As Double
    Private dHumidity() As Double
    Private iPHBuffer() As Byte
    Private iPHDrift() As Byte
    Private iPHManualTState() As Byte
    Private dIPManualTemp() As Double
    Private dAtmPressure() As Double
    Private dProPressure() As Double
    Private iAtmUnit() As Byte
    Private iProUnit() As Byte
    ''' <summary>
    ''' bLoadingAndSending is a Boolean and starts False. iTaskNumber is a Byte and starts at 0.
    ''' </summary>
    Private iTaskNumber As Byte
    Private bLoadingAndSending As Boolean
    ''' <summary>
    ''' dPipeIDUnit is a Byte array despite its d prefix, while dPipeID is a Double array.
    ''' </summary>
    Private dPipeID() As Double
    Private dPipeIDUnit() As Byte
    Private bExtReset() As Byte
    Private bExtResetType() As Byte
    ''' <summary>
    ''' Twelve Double arrays form six K/F pairs numbered 1 to 6, and dFlowType2M stands apart from
    ''' the pairs.
    ''' </summary>
    Private dFlowK1() As Double
    Private dFlowF1() As Double
    Private dFlowK2() As Double
    Private dFlowF2() As Double
    Private dFlowK3() As Double
    Private dFlowF3() As Double
    Private dFlowK4() As Double
    Private dFlowF4() As Double
    Private dFlowK5() As Double
    Private dFlowF5() As Double
    Private dFlowK6() As Double
    Private dFlowF6() As Double
    Private dFlowType2M() As Double
    ''' <summary>
    ''' DeviceNotificationHandle is an IntPtr and starts as IntPtr.Zero, while HIDHandle, ReadHandle
    ''' and WriteHandle are Integers starting at 0. MyHID, MyDebugging and MyDeviceManagement hold
    ''' instances of the Hid, Debugging and DeviceManagement classes and are Nothing until created.
    ''' </summary>
    Private DeviceNotificationHandle As IntPtr
    Private ExclusiveAccess As Boolean
    Private HIDHandle As Integer
    Private HIDUsage As String
    Private MyDeviceDetected As Boolean
    Private MyDevicePathName As String
    Private MyHID As Hid
    Private ReadHandle As Integer
    Private WriteHandle As Integer
    Private counter As Integer
    Private MyDebugging As Debugging
    Private MyDeviceManagement As DeviceManagement
    Private result As Integer
    Private result_1 As Integer
    Private count_1 As Integer
    Private Lcount As Integer
    Private fileLength As Integer
    Private lengthOfLine As Integer
    Private byteRead As Integer
    ''' <summary>
    ''' C300hexfile is a StreamReader, so it keeps its file open until Close or Dispose is called.
    ''' Its ReadLine returns Nothing at the end of the stream, and a loop that reads lines into
    ''' oneLineOfFile must stop on Nothing.
    ''' </summary>
    Private oneLineOfFile As String
    Private C300hexfile As System.IO.StreamReader
    Private C300hexfileinfo As System.IO.FileInfo
    Private U1orU2 As Boolean
    Private download_satus As Integer
    Private download_pause As Integer
    Private IsWindowsXP As Boolean
    ''' <summary>
    ''' These Public fields can be written by any code holding a C300 reference, with no property
    ''' logic in between. Boolean ones start False, Integer ones 0 and String ones Nothing.
    ''' </summary>
    Public fileName As String
    Public AppendFlag As Boolean
    Public getmetermodel As Boolean
    Public cbDatalogFlag As Boolean
    Public DisMeasurementFlag As Boolean
    Public UseString As String
    Public fileNameInit As String
    Public filenameplus As String
    Public setCount As Integer
    Public fileCount As Integer
    Public MaxDataSet As Integer
    Public InBuff As String
    Public WriteString As String
    Private iDataSaved As Integer
    Private sLastString As String
    Private sLastString_For_Flow As String
    Public OutputData As String
    Private CommandText As String
    Public GetCommandString As String
    Public CorrectString As String
    ''' <summary>
    ''' errorFlag is a Boolean array, measurementSPError and spErrorFlag are Byte arrays, and unit
    ''' and unitValue are a String array and a Double array. Each gets its own length when
    ''' allocated.
    ''' </summary>
    Private measurementSPError() As Byte
    Private spErrorFlag() As Byte
    ''' <summary>
    ''' The four Double values ap, as, bp and bs each have a Boolean flag with the same stem,
    ''' starting False, and badDataFlag stands apart from them.
    ''' </summary>
    Private apvalue As Double
    Private asvalue As Double
    Private bpvalue As Double
    Private bsvalue As Double
    Private apBadFlag As Boolean
    Private asBadFlag As Boolean
    Private bpBadFlag As Boolean
    Private bsBadFlag As Boolean
    Private badDataFlag As Boolean
    Private errorFlag() As Boolean
    Private newMeasurement() As Double
    Private unit() As String
    Private unitValue() As Double
    Private sMeterSetup As String
    Private sMeterSetup_Page2 As String
    Private sMeterCal As String
    Private sMeterCal_page1 As String
    Private sMeterCal_Page2 As String
    ''' <summary>
    ''' These four Byte constants take the values 3, 4, 6 and 7, leaving 0 to 2 and 5 without a
    ''' name. They share the Byte type with bCurrentTab, so an equality test between them needs no
    ''' conversion.
    ''' </summary>
    Public Const MEATAB As Byte = 3
    Public Const DATALOGTAB As Byte = 4
    Public Const FLOWSETUPTAB As Byte = 6
    Public Const FLOWMEATAB As Byte = 7
    Private bCurrentTab As Byte
    ''' <summary>
    ''' VB ignores case, so dModeb and dModeB are the same identifier, and adding a field named
    ''' dModeB here would not compile.
    ''' </summary>
    Private aModeB As Byte
    Private bModeB As Byte
    Private cModeB As Byte
    Private dModeb As Byte
    Private aRangeB As Byte
    Private bRangeB As Byte
    Private cRangeB As Byte
    Private dRangeB As Byte
    ''' <summary>
    ''' BWID is a Byte, the same type as the BW constants that follow, so it can hold any of them (0
    ''' to 38) directly.
    ''' </summary>
    Private BWID As Byte
    ''' <summary>
    ''' Sends are even and gets odd only from 0 to 25. From 26 on that pattern breaks, for example
    ''' BW_FLOW_KF_GET is 30 and BWFLOWKFSEND is 35, so testing Mod 2 cannot separate sends from
    ''' gets across the whole set. The next free value is 39.
    ''' </summary>
    Public Const BWMEASURESEND As Byte = 0
    Public Const BWMEASUREGET As Byte = 1
    Public Const BWSENDALL As Byte = 2
    Public Const BWGETALL As Byte = 3
    Public Const BWCHSEND As Byte = 4
    Public Const BWCHGET As Byte = 5
    Public Const BWPHSEND As Byte = 6
    Public Const BWPHGET As Byte = 7
    Public Const BWDOSEND As Byte = 8
    Public Const BWDOGET As Byte = 9
    Public Const BWALARMSEND As Byte = 10
    Public Const BWALARMGET As Byte = 11
    Public Const BWDISPLAYSEND As Byte = 12
    Public Const BWDISPLAYGET As Byte = 13
    Public Const BWANALOGSEND As Byte = 14
    Public Const BWANALOGGET As Byte = 15
    Public Const BWRELAYSEND As Byte = 16
    Public Const BWRELAYGET As Byte = 17
    Public Const BWSETPOINTSEND As Byte = 18
    Public Const BWSETPOINTGET As Byte = 19
    Public Const BWSYSTEMSEND As Byte = 20
    Public Const BWSYSTEMGET As Byte = 21
    Public Const BWHOLDSEND As Byte = 22
    Public Const BWHOLDGET As Byte = 23
    Public Const BWPIDSEND As Byte = 24
    Public Const BWPIDGET As Byte = 25
    Public Const BWCALDATAGET As Byte = 26
    Public Const BWMETERSTATUS As Byte = 27
    Public Const BWDATALOGING As Byte = 28
    ''' <summary>
    ''' The flow codes are grouped by direction rather than interleaved. The five gets take 29 to 33
    ''' and the five sends 34 to 38 in the same CH, KF, MODE_RANGE, DISPLAY, ALARM order, so a get
    ''' and its send differ by 5 (29 and 34, 33 and 38).
    ''' </summary>
    Public Const BW_FLOW_CH_GET As Byte = 29
    Public Const BW_FLOW_KF_GET As Byte = 30
    Public Const BW_FLOW_MODE_RANGE_GET As Byte = 31
    Public Const BW_FLOW_DISPLAY_GET As Byte = 32
    Public Const BW_FLOW_ALARM_GET As Byte = 33
    Public Const BWFLOWCHSEND As Byte = 34
    Public Const BWFLOWKFSEND As Byte = 35
    Public Const BWFLOWMODERANGESEND As Byte = 36
    Public Const BWFLOWDISPLAYSEND As Byte = 37
    Public Const BWFLOWALARMSEND As Byte = 38
    Private getOrsendALL As Boolean
    ''' <summary>
    ''' There are eight strings for 1 to 4, each with a Slope and an Offset. Like all the String
    ''' fields here, they are Nothing until assigned.
    ''' </summary>
    Private sA1Slope As String
    Private sA2Slope As String
    Private sA1Offset As String
    Private sA2Offset As String
    Private sA3Slope As String
    Private sA4Slope As String
    Private sA3Offset As String
    Private sA4Offset As String
    Private sFlowChASlope As String
    Private sFlowChBSlope As String
    Private sFlowChCSlope As String
    Private sFlowChDSlope As String
    Private sFlowChAOffset As String
    Private sFlowChBOffset As String
    Private sFlowChCOffset As String
    Private sFlowChDOffset As String
    ''' <summary>
    ''' Letter A has twenty-one strings: R1 to R5 with m and a, then Ta, Tb, Tc, Vs, Va, Is, Ia,
    ''' RRCs, RRCa, Rgs and Rga. Letter B repeats the same twenty-one names with ChB.
    ''' </summary>
    Private sChAR1m As String
    Private sChAR1a As String
    Private sChAR2m As String
    Private sChAR2a As String
    Private sChAR3m As String
    Private sChAR3a As String
    Private sChAR4m As String
    Private sChAR4a As String
    Private sChAR5m As String
    Private sChAR5a As String
    Private sChATa As String
    Private sChATb As String
    Private sChATc As String
    Private sChAVs As String
    Private sChAVa As String
    Private sChAIs As String
    Private sChAIa As String
    Private sChARRCs As String
    Private sChARRCa As String
    Private sChARgs As String
    Private sChARga As String
    Private sChBR1m As String
    Private sChBR1a As String
    Private sChBR2m As String
    Private sChBR2a As String
    Private sChBR3m As String
    Private sChBR3a As String
    Private sChBR4m As String
    Private sChBR4a As String
    Private sChBR5m As String
    Private sChBR5a As String
    Private sChBTa As String
    Private sChBTb As String
    Private sChBTc As String
    Private sChBVs As String
    Private sChBVa As String
    Private sChBIs As String
    Private sChBIa As String
    Private sChBRRCs As String
    Private sChBRRCa As String
    Private sChBRgs As String
    Private sChBRga As String
    Private sMessage As String
    Private sCommandResponse As String
    Private sCommandResponse_For_Flow As String
    ''' <summary>
    ''' These are eight separate Byte fields rather than an array. A loop cannot index them, so each
    ''' one has to be named in code.
    ''' </summary>
    Private bSp1Status As Byte
    Private bSp2Status As Byte
    Private bSp3Status As Byte
    Private bSp4Status As Byte
    Private bSp5Status As Byte
    Private bSp6Status As Byte
    Private bSp7Status As Byte
    Private bSp8Status As Byte
    Private bRelayStatus() As Byte
    ''' <summary>
    ''' dA1Current to dA4Current are four scalar Doubles, one per number, and they start at 0.
    ''' </summary>
    Private dA1Current As Double
    Private dA2Current As Double
    Private dA3Current As Double
    Private dA4Current As Double
    Private bReadFileError As Boolean
    Private sTextFromKeyBoard As String
    Private bIsM300 As Boolean
    Private channelASensorType As Byte
    Private channelBSensorType As Byte
    ''' <summary>
    ''' These four totals are Strings, so arithmetic on them needs parsing first, and they are
    ''' Nothing until assigned.
    ''' </summary>
    Private ch1TotalFlow As String
    Private ch2TotalFlow As String
    Private ch3TotalFlow As String
    Private ch4TotalFlow As String
    ''' <summary>
    ''' This field is a Byte, so it cannot store the -1 that ComboBox.SelectedIndex reports with no
    ''' selection. Assigning that value raises OverflowException.
    ''' </summary>
    Private flowdatalogtypeSelectedIndex As Byte
    Private ismMeterChAConnected As Byte
    Private ismMeterChBConnected As Byte
    Private ISMForQuadalor As Byte
    Private sASensorType As String
    Private sAPartNumber As String
    Private sASerialNumber As String
    Private sBSensorType As String
    Private sBPartNumber As String
    Private sBSerialNumber As String
    ''' <summary>
    ''' frmMy is typed as C300 itself, so it can refer to this instance or to another one. It is
    ''' Nothing until assigned.
    ''' </summary>
    Friend frmMy As C300
    ''' <summary>
    ''' All these tables are Byte arrays, so each entry holds 0 to 255. The names come in pairs that
    ''' differ by direction wording, for example bModel1RangeConverttable and
    ''' bModel1RangePCtoMeterTable.
    ''' </summary>
    Private bModel1SensorType() As Byte
    Private bModel1RangeConverttable() As Byte
    Private bModel1RangePCtoMeterTable() As Byte
    Private bModel1ModeConverttable() As Byte
    Private bModel1ModePCtoMeterTable() As Byte
    ''' <summary>
    ''' There is one mode table per letter a to d, then a second set of four with the ISM suffix.
    ''' Each set follows the same lettering as the amode to dmode ComboBoxes.
    ''' </summary>
    Private bModeConverttable_a() As Byte
    Private bModeConverttable_b() As Byte
    Private bModeConverttable_c() As Byte
    Private bModeConverttable_d() As Byte
    Private bModePCtoMeterTable() As Byte
    Private bRangeConverttable_a() As Byte
    Private bRangeConverttable_b() As Byte
    Private bRangeConverttable_c() As Byte
    Private bRangeConverttable_d() As Byte
    Private bModeConverttable_aISM() As Byte
    Private bModeConverttable_bISM() As Byte
    Private bModeConverttable_cISM() As Byte
    Private bModeConverttable_dISM() As Byte
    Private bPHModeConverttable() As Byte
    Private bAandCModeConverttable() As Byte
    Private bCONDModeConverttable() As Byte
    Private bCONDModeConverttable_Valrafen() As Byte
    Private bCONDModeConverttable_Model1() As Byte
    Private bO2IModeConverttable() As Byte
    Private bO2VModeConverttable() As Byte
    Private bO3ModeConverttable() As Byte
    Private bPHModeConverttableISM() As Byte
    Private bCONDModeConverttableISM() As Byte
    Private bO2VModeConverttableISM() As Byte
    Private bO3ModeConverttableISM() As Byte
    Private bNoSensorModeConverttable() As Byte
    Private bCONDModeConverttableISMModel1() As Byte
    Private bO2IModeConverttableValrafenISM() As Byte
    ''' <summary>
    ''' bO2RangeConverTtable and bPCO3RangToMeter keep these spellings, and searches have to use
    ''' them exactly.
    ''' </summary>
    Private bResRangeConverttable() As Byte
    Private bCondRangeConvertTable() As Byte
    Private bTDSRangeConvertTable() As Byte
    Private bVoltPHConvertTable() As Byte
    Private bglO2RangeConvertTable() As Byte
    Private bO2RangeConverTtable() As Byte
    Private bO3RangeConvertTable() As Byte
    Private bPCPHToMeterMode() As Byte
    Private bPCCONDToMeterMode() As Byte
    Private bPCCONDToMeterMode_Valrafen() As Byte
    Private bPCCONDToMeterMode_Model1() As Byte
    Private bPCCONDacToMeterMode() As Byte
    Private bPCO2IToMeterMode() As Byte
    Private bPCO2IToMeterMode_Valrafen() As Byte
    Private bPCO2VToMeterMode() As Byte
    Private bPCO3ToMeterMode() As Byte
    Private bPCAutoToMeterMode() As Byte
    Private bPCPHToMeterModeISM() As Byte
    Private bPCCONDToMeterModeISM() As Byte
    Private bPCCONDToMeterMode_Model1ISM() As Byte
    Private bPCO2IToMeterMode_ValrafenISM() As Byte
    Private bPCO3ToMeterModeISM() As Byte
    Private bPCResRangeToMeter() As Byte
    Private bPCCondRangeToMeter() As Byte
    Private bPCTDSRangeToMeter() As Byte
    Private bPCPHVoltToMeter() As Byte
    Private bPCglO2RangeToMeter() As Byte
    Private bPCO2RangeToMeter() As Byte
    Private bPCO3RangToMeter() As Byte
End Class
