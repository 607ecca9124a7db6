Partial Public Class Procedura_guidata
    Inherits Form

    ''' <summary>
    ''' Confines the start and end of the input scale, the hysteresis values and the high and low
    ''' alarm thresholds to the range of the sensor type selected in CmbBoxInputType, then refreshes
    ''' the scale labels. Each control goes through the same three steps: read its value, minimum
    ''' and maximum into locals, pass them to ImponiLimiti with the type's bounds, and write them
    ''' back. Each control is handled on its own: the method never compares start with stop, or a
    ''' high threshold with a low one.
    ''' </summary>
    Private Sub AggiornaInizioFineScalaIngresso()

        ' The range is chosen by the item's position in the list, not its text. Adding, removing
        ' or reordering items in CmbBoxInputType moves every range below that point to a different
        ' sensor type. Indices 11–13, 17–19 and the fallback share one range, and 14–16 share
        ' another.
        If (CmbBoxInputType.SelectedIndex = 0) Then

            ' NumericUpDown holds Decimal values, but they pass through Single here. Integers up
            ' to 16,777,216 survive unchanged, so bounds such as 20500 stay exact. A value with
            ' more than about 7 significant digits comes back rounded, e.g. 1234.5678 returns as
            ' 1234.568.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            ' Minimum and Maximum come from the control as it stands, not from a table, so
            ' ImponiLimiti receives whatever range the designer or an earlier selection left
            ' behind. Reading Value just above also commits any text the user is still typing,
            ' because NumericUpDown parses pending edit text whenever Value is read, and that
            ' parse can itself raise ValueChanged.
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Arguments go in the order value, minimum, maximum, then the type's lower and upper
            ' bound. All three locals are written back to the control afterwards, so any change
            ' ImponiLimiti makes to them takes effect.
            ImponiLimiti(Val, ValMin, ValMax, 0, 20500)

            ' Maximum is written before Minimum, and Value last. NumericUpDown keeps Minimum at or
            ' below Maximum by dragging the other bound along, so the two bounds end up as written
            ' whatever the old range was.
            NumericUpDownStartInputValue.Maximum = ValMax
            ' The Maximum write above already clamps Value when it is higher than the new top, and
            ' raises ValueChanged for that change. Example: a control holding 15000 whose maximum
            ' comes back as 105 already shows 105 after that write. This Minimum write then moves
            ' nothing, and the Value write below changes the number only if Val differs from 105.
            NumericUpDownStartInputValue.Minimum = ValMin
            ' Value must come after both bounds. NumericUpDown throws ArgumentOutOfRangeException
            ' when Value lies outside Minimum..Maximum, so Val has to fall inside the range just
            ' set.
            NumericUpDownStartInputValue.Value = Val


            ' In this block and every second block after it, the roles of the locals are swapped:
            ' ValMax carries the current value and Val carries the maximum. Keep this pairing when
            ' editing, or a control's value will be written into its Maximum.
            ValMax = NumericUpDownStopInputValue.Value
            ' All three locals are filled again from the stop control before the call, so nothing
            ' returned for the start control carries over into the stop control's limits.
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ' Despite the swapped names, the order is still value, minimum, maximum: ValMax is the
            ' value here and Val the maximum.
            ImponiLimiti(ValMax, ValMin, Val, 0, 20500)

            ' Val holds the maximum and ValMax the value, as read a few lines above.
            NumericUpDownStopInputValue.Maximum = Val
            ' Writing a Single into these Decimal properties is a narrowing conversion in Visual
            ' Basic. It compiles only with Option Strict Off and is checked at run time, so a NaN
            ' or infinite local would throw OverflowException here instead of being clamped by the
            ' control.
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            ' The hysteresis controls get the same full range as the scale ends, not a separate
            ' width limit. Only indices 0 to 4 adjust them.
            Val = NumericUpDownIsteresi1.Value
            ValMin = NumericUpDownIsteresi1.Minimum
            ValMax = NumericUpDownIsteresi1.Maximum

            ' The bounds 0 and 20500 are written out again in every call of this branch. Changing
            ' this type's range means editing all eight calls, because no shared constant ties
            ' them together.
            ImponiLimiti(Val, ValMin, ValMax, 0, 20500)

            NumericUpDownIsteresi1.Maximum = ValMax
            NumericUpDownIsteresi1.Minimum = ValMin
            ' Controls are updated one after another. A ValueChanged handler fired by this write
            ' sees start, stop and this control on the new range, while hysteresis 2 and the four
            ' thresholds still hold the old one.
            NumericUpDownIsteresi1.Value = Val


            ' Swapped names again: ValMax is the value, Val the maximum.
            ValMax = NumericUpDownIsteresi2.Value
            ValMin = NumericUpDownIsteresi2.Minimum
            Val = NumericUpDownIsteresi2.Maximum

            ' The arguments are positional, so ImponiLimiti's first parameter receives the
            ' control's value whichever local carries it. Only the order of the arguments matters,
            ' not the names of the locals.
            ImponiLimiti(ValMax, ValMin, Val, 0, 20500)

            NumericUpDownIsteresi2.Maximum = Val
            ' Once Maximum and Minimum are written, the control has already pulled its Value into
            ' the new range. The Value write below then replaces that clamped number with the one
            ' ImponiLimiti returned in ValMax.
            NumericUpDownIsteresi2.Minimum = ValMin
            NumericUpDownIsteresi2.Value = ValMax


            ' The alarm thresholds, high and low, two of each, follow. Each pair gets the same
            ' range as the scale ends.
            Val = NumericUpDownSogliaHigh1.Value
            ' If any Value write in this method throws, the method stops there. Controls already
            ' handled keep their new limits, controls after it keep their old ones, and
            ' ImponiLabelScaleIngresso is not reached.
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 20500)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            ' DecimalPlaces and Increment are never touched. A fractional number written here is
            ' stored in full but shown rounded to the control's DecimalPlaces, and the arrow
            ' buttons keep stepping by the Increment already set.
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ' Swapped names: ValMax is the value, Val the maximum.
            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 20500)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 20500)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            ' Value is written even when clamping has already produced the same number.
            ' NumericUpDown raises ValueChanged only when the number actually changes, so a
            ' repeated equal write fires nothing.
            NumericUpDownSogliaLow1.Value = Val


            ' Swapped names: ValMax is the value, Val the maximum.
            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 20500)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            ' Every branch ends with SogliaLow2, so this control is the last whose ValueChanged
            ' can fire before the label refresh.
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 1) Then

            ' Index 1: all eight controls, hysteresis included, confined to 0..10500. The steps
            ' match index 0, including the swapped locals in every second block.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Example for this branch: after index 0, a start value of 15000 lies above 10500. The
            ' Value write below succeeds only if the value ImponiLimiti returns is no higher than
            ' the maximum it returns.
            ImponiLimiti(Val, ValMin, ValMax, 0, 10500)

            ' When the maximum shrinks from 20500 to 10500, this write clamps a current Value
            ' above 10500 down to 10500 and raises ValueChanged before the minimum is even set.
            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ' ValMax is the value and Val the maximum, as in index 0.
            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 10500)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownIsteresi1.Value
            ValMin = NumericUpDownIsteresi1.Minimum
            ValMax = NumericUpDownIsteresi1.Maximum

            ' The hysteresis controls are narrowed here along with the scale. A later move to
            ' index 5 or above leaves them on 0..10500, because those branches skip both
            ' hysteresis controls.
            ImponiLimiti(Val, ValMin, ValMax, 0, 10500)

            NumericUpDownIsteresi1.Maximum = ValMax
            NumericUpDownIsteresi1.Minimum = ValMin
            NumericUpDownIsteresi1.Value = Val


            ValMax = NumericUpDownIsteresi2.Value
            ValMin = NumericUpDownIsteresi2.Minimum
            Val = NumericUpDownIsteresi2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 10500)

            NumericUpDownIsteresi2.Maximum = Val
            NumericUpDownIsteresi2.Minimum = ValMin
            NumericUpDownIsteresi2.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 10500)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 10500)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 10500)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 10500)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 2) Then

            ' Index 2: all eight controls, hysteresis included, confined to 0..105.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 105)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ' 0..105 is the smallest range in the method. Example coming from index 1: a stop
            ' value of 1000 becomes 105 as soon as a maximum of 105 is written, and ValueChanged
            ' fires for that clamp before the returned value is applied.
            ImponiLimiti(ValMax, ValMin, Val, 0, 105)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownIsteresi1.Value
            ValMin = NumericUpDownIsteresi1.Minimum
            ValMax = NumericUpDownIsteresi1.Maximum

            ' A hysteresis of 500 kept from index 1 is clamped to 105 by the Maximum write if 105
            ' is the maximum returned, so the control never holds a number outside its new bounds,
            ' even for a moment.
            ImponiLimiti(Val, ValMin, ValMax, 0, 105)

            NumericUpDownIsteresi1.Maximum = ValMax
            NumericUpDownIsteresi1.Minimum = ValMin
            NumericUpDownIsteresi1.Value = Val


            ValMax = NumericUpDownIsteresi2.Value
            ValMin = NumericUpDownIsteresi2.Minimum
            Val = NumericUpDownIsteresi2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 105)

            NumericUpDownIsteresi2.Maximum = Val
            NumericUpDownIsteresi2.Minimum = ValMin
            NumericUpDownIsteresi2.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 105)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 105)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 105)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 105)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 3) Then

            ' Index 3: all eight controls, hysteresis included, confined to -210..1200. This is
            ' the first range with a negative lower bound.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Coming from index 2, this widens both ends. Maximum is written first and raises the
            ' top from 105 to 1200 without disturbing Value. Minimum then drops from 0 to -210. A
            ' widened range holds every old Value, so the bound writes cause no clamping and no
            ' ValueChanged.
            ImponiLimiti(Val, ValMin, ValMax, -210, 1200)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ' Every bound in this method is a small whole number, negatives included, so -210 and
            ' 1200 pass between Decimal and Single with no rounding.
            ImponiLimiti(ValMax, ValMin, Val, -210, 1200)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownIsteresi1.Value
            ValMin = NumericUpDownIsteresi1.Minimum
            ValMax = NumericUpDownIsteresi1.Maximum

            ' Once -210 is written as its Minimum, the hysteresis control accepts negative numbers
            ' under this selection, just like the scale ends.
            ImponiLimiti(Val, ValMin, ValMax, -210, 1200)

            NumericUpDownIsteresi1.Maximum = ValMax
            NumericUpDownIsteresi1.Minimum = ValMin
            NumericUpDownIsteresi1.Value = Val


            ValMax = NumericUpDownIsteresi2.Value
            ValMin = NumericUpDownIsteresi2.Minimum
            Val = NumericUpDownIsteresi2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -210, 1200)

            NumericUpDownIsteresi2.Maximum = Val
            NumericUpDownIsteresi2.Minimum = ValMin
            NumericUpDownIsteresi2.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ' -210..1200 contains both 0 and 105, so a switch from index 2 with these bounds
            ' clamps no threshold at either end.
            ImponiLimiti(Val, ValMin, ValMax, -210, 1200)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -210, 1200)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -210, 1200)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -210, 1200)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 4) Then

            ' Index 4: all eight controls, hysteresis included, confined to -200..1370. This is
            ' the last branch that touches the hysteresis controls.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' From index 3, the bottom rises from -210 to -200 and the top from 1200 to 1370.
            ' Example: a start of -205 left by index 3 lies below -200, so writing a minimum of
            ' -200 raises Value to -200 before the Value write. That write then must not go back
            ' below -200.
            ImponiLimiti(Val, ValMin, ValMax, -200, 1370)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 1370)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownIsteresi1.Value
            ValMin = NumericUpDownIsteresi1.Minimum
            ValMax = NumericUpDownIsteresi1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -200, 1370)

            NumericUpDownIsteresi1.Maximum = ValMax
            NumericUpDownIsteresi1.Minimum = ValMin
            NumericUpDownIsteresi1.Value = Val


            ValMax = NumericUpDownIsteresi2.Value
            ValMin = NumericUpDownIsteresi2.Minimum
            Val = NumericUpDownIsteresi2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 1370)

            NumericUpDownIsteresi2.Maximum = Val
            NumericUpDownIsteresi2.Minimum = ValMin
            NumericUpDownIsteresi2.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -200, 1370)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 1370)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -200, 1370)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 1370)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 5) Then

            ' Index 5: only the scale ends and the four alarm thresholds are confined, to
            ' -50..1760. From here on, NumericUpDownIsteresi1 and NumericUpDownIsteresi2 keep
            ' whatever range and value they already had, including one set by an earlier
            ' selection.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Example: choosing index 2 and then index 5 moves the scale ends and thresholds to
            ' -50..1760, while both hysteresis controls stay at 0..105.
            ImponiLimiti(Val, ValMin, ValMax, -50, 1760)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ' With the hysteresis pair gone, the alternation still lines up. Start and every
            ' control ending in 1 use Val as the value, while stop and every control ending in 2
            ' use ValMax as the value.
            ImponiLimiti(ValMax, ValMin, Val, -50, 1760)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ' Under -50..1760, a threshold of -100 carried over from index 4 lies below the
            ' bottom. A minimum of -50 written for it raises Value to -50 before the Value write.
            ImponiLimiti(Val, ValMin, ValMax, -50, 1760)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -50, 1760)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -50, 1760)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -50, 1760)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 6) Then

            ' Index 6: same range as index 5, -50..1760, and the same six controls. The hysteresis
            ' controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Indices 5 and 6 have separate code with the same -50..1760 literals, so changing the
            ' range in one branch leaves the other unchanged.
            ImponiLimiti(Val, ValMin, ValMax, -50, 1760)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ' Switching between 5 and 6 writes the same bounds again. Maximum and Minimum setters
            ' that receive an unchanged number move nothing, and no ValueChanged fires unless
            ' ImponiLimiti returns a different value.
            ImponiLimiti(ValMax, ValMin, Val, -50, 1760)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -50, 1760)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -50, 1760)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -50, 1760)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -50, 1760)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 7) Then

            ' Index 7: scale ends and alarm thresholds confined to -270..400. The hysteresis
            ' controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' -270 is the lowest bound used anywhere in this method and is shared by indices 7, 9
            ' and 10. Example coming from index 6: a start of 1500 is clamped to 400 by the
            ' Maximum write if the maximum comes back as 400.
            ImponiLimiti(Val, ValMin, ValMax, -270, 400)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 400)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -270, 400)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 400)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ' A low threshold of 600 carried over from index 6 exceeds 400. After the Maximum
            ' write it reads 400, and the Value write must then supply a number between the
            ' written Minimum and 400.
            ImponiLimiti(Val, ValMin, ValMax, -270, 400)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 400)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 8) Then

            ' Index 8: scale ends and alarm thresholds confined to 0..1820. The hysteresis
            ' controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' 1820 is the highest top outside indices 0 and 1, and this range has no negative
            ' part, unlike the branches on either side.
            ImponiLimiti(Val, ValMin, ValMax, 0, 1820)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 1820)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, 0, 1820)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 1820)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ' Example coming from index 7: a Low1 of -30 lies below 0, so a minimum of 0 written
            ' here lifts the control's Value to 0 before the returned value is applied.
            ImponiLimiti(Val, ValMin, ValMax, 0, 1820)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, 0, 1820)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 9) Then

            ' Index 9: scale ends and alarm thresholds confined to -270..1000. The hysteresis
            ' controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Indices 7, 9 and 10 share the bottom of -270 and differ only in the top: 400, 1000
            ' and 1300. Moving among them leaves Minimum as it was, so only the Maximum write can
            ' clamp, and only when the top shrinks. For example, going from 1300 to 1000 pulls a
            ' stop of 1200 down to 1000.
            ImponiLimiti(Val, ValMin, ValMax, -270, 1000)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 1000)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -270, 1000)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 1000)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -270, 1000)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 1000)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 10) Then

            ' Index 10: scale ends and alarm thresholds confined to -270..1300. The hysteresis
            ' controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' From index 8, the top drops from 1820 to 1300 while the bottom drops from 0 to -270.
            ' The Maximum write may clamp Value downward, and the lower Minimum written after it
            ' cannot disturb that value.
            ImponiLimiti(Val, ValMin, ValMax, -270, 1300)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 1300)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ' Coming from index 9, the top grows from 1000 to 1300, so if these bounds come back
            ' unchanged, no threshold is clamped by this switch.
            ImponiLimiti(Val, ValMin, ValMax, -270, 1300)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 1300)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -270, 1300)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -270, 1300)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 11 Or CmbBoxInputType.SelectedIndex = 12 Or CmbBoxInputType.SelectedIndex = 13) Then

            ' Indices 11 to 13 share one range, -200..660, the same as 17 to 19 and the fallback.
            ' The hysteresis controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' The condition above uses Or, which in Visual Basic evaluates all three comparisons,
            ' whereas OrElse would stop at the first true one. Both give the same result here,
            ' because reading SelectedIndex has no side effects.
            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ' Coming from index 10 (-270..1300), a High1 of 900 lies above 660. It is pulled to
            ' 660 by the Maximum write if 660 is the maximum returned.
            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ' In the same switch from index 10, a Low1 of -250 lies below -200. It is raised to
            ' -200 by the Minimum write before the returned value is applied.
            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 14 Or CmbBoxInputType.SelectedIndex = 15 Or CmbBoxInputType.SelectedIndex = 16) Then

            ' Indices 14 to 16 share one range, -60..250. The hysteresis controls are not touched.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' Coming from -200..660, this narrows both ends. Example: a start of -150 is lifted to
            ' -60 by the Minimum write, and each clamp raises ValueChanged, if these are the
            ' bounds returned.
            ImponiLimiti(Val, ValMin, ValMax, -60, 250)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ' In the same example, a stop of 500 is pulled down to 250 by the Maximum write above
            ' the Value write.
            ImponiLimiti(ValMax, ValMin, Val, -60, 250)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -60, 250)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -60, 250)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -60, 250)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -60, 250)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        ElseIf (CmbBoxInputType.SelectedIndex = 17 Or CmbBoxInputType.SelectedIndex = 18 Or CmbBoxInputType.SelectedIndex = 19) Then

            ' Indices 17 to 19 repeat the -200..660 range of indices 11 to 13. Changing one group
            ' does not change the other.
            Dim Val As Single = NumericUpDownStartInputValue.Value
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' This branch matches the 11 to 13 branch line for line, with the same -200..660
            ' literals and the same swapped locals. A change to the order of writes or to the
            ' argument order has to be made in both branches, and in the fallback, to keep the
            ' three alike.
            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ' From indices 14 to 16, -60..250 widens to -200..660. The bound writes here only
            ' widen the range and never clamp, if those are the bounds returned.
            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val

            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            NumericUpDownSogliaLow2.Value = ValMax


        Else
            '' ATTRIBUISCO ALTRIMENTI IL RANGE PT - 100
            Dim Val As Single = NumericUpDownStartInputValue.Value
            ' The fallback also catches SelectedIndex -1, when nothing is selected, and any index
            ' above 19. Those cases get the same -200..660 range as indices 11 to 13 and 17 to 19.
            ' The hysteresis controls are not touched.
            Dim ValMin As Single = NumericUpDownStartInputValue.Minimum
            Dim ValMax As Single = NumericUpDownStartInputValue.Maximum

            ' No branch raises an error for an unknown index. A selection outside 0..19 still
            ' leaves every control with valid limits, just with this range.
            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownStartInputValue.Maximum = ValMax
            NumericUpDownStartInputValue.Minimum = ValMin
            NumericUpDownStartInputValue.Value = Val


            ValMax = NumericUpDownStopInputValue.Value
            ValMin = NumericUpDownStopInputValue.Minimum
            Val = NumericUpDownStopInputValue.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownStopInputValue.Maximum = Val
            NumericUpDownStopInputValue.Minimum = ValMin
            NumericUpDownStopInputValue.Value = ValMax


            Val = NumericUpDownSogliaHigh1.Value
            ValMin = NumericUpDownSogliaHigh1.Minimum
            ValMax = NumericUpDownSogliaHigh1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownSogliaHigh1.Maximum = ValMax
            NumericUpDownSogliaHigh1.Minimum = ValMin
            NumericUpDownSogliaHigh1.Value = Val


            ValMax = NumericUpDownSogliaHigh2.Value
            ValMin = NumericUpDownSogliaHigh2.Minimum
            Val = NumericUpDownSogliaHigh2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownSogliaHigh2.Maximum = Val
            NumericUpDownSogliaHigh2.Minimum = ValMin
            NumericUpDownSogliaHigh2.Value = ValMax


            Val = NumericUpDownSogliaLow1.Value
            ValMin = NumericUpDownSogliaLow1.Minimum
            ValMax = NumericUpDownSogliaLow1.Maximum

            ImponiLimiti(Val, ValMin, ValMax, -200, 660)

            NumericUpDownSogliaLow1.Maximum = ValMax
            NumericUpDownSogliaLow1.Minimum = ValMin
            NumericUpDownSogliaLow1.Value = Val


            ValMax = NumericUpDownSogliaLow2.Value
            ValMin = NumericUpDownSogliaLow2.Minimum
            Val = NumericUpDownSogliaLow2.Maximum

            ImponiLimiti(ValMax, ValMin, Val, -200, 660)

            NumericUpDownSogliaLow2.Maximum = Val
            NumericUpDownSogliaLow2.Minimum = ValMin
            ' After this last write the fallback ends like every other branch. The hysteresis
            ' controls keep whatever limits a branch for indices 0 to 4 last gave them, or the
            ' limits they had before any such branch ran.
            NumericUpDownSogliaLow2.Value = ValMax

        End If


        ' Runs once after every branch, the fallback included, so the scale labels are refreshed
        ' only after all the controls hold their new limits and values.
        ImponiLabelScaleIngresso()


    End Sub

End Class
