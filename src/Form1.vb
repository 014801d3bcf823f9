''' <summary>
''' Builds C code that sets up a compare-match timer interrupt for a chosen timer and frequency, and
''' shows it in TextBox1 for copying. Choosing a timer in ComboBox1 sets the shared Min and Max
''' limits and the hint text. TextBox2's TextChanged and ComboBox1's SelectedIndexChanged then
''' enable Button1 only while the typed frequency lies within those limits. Button1 tries the
''' timer's divisors in ascending order and stops at the first one whose compare value fits the
''' timer's range. It records that divisor in ComboBox2 and writes the register lines from that
''' selection, while Button2 copies the output and the status label opens its own text with
''' Process.Start.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Reset to 1 on each click and only ever raised, so its final value is the first divisor in
    ''' the timer's list that fits, or the largest one if none does.
    ''' </summary>
    Dim prescaler As Integer
    Dim desiredfreq As Double
    ''' <summary>
    ''' Declared as Integer, so each Double result of the formula is rounded to the nearest whole
    ''' number when stored (halves go to the even neighbour) before any range check.
    ''' </summary>
    Dim comparematchreg As Integer
    ''' <summary>
    ''' Min and Max are set for each timer by ComboBox1_SelectedValueChanged and read by both
    ''' validation handlers; both stay 0 until a timer is chosen.
    ''' </summary>
    Dim Min As Double
    Dim Max As Double

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clearing puts the caret at the start, and each SelectedText assignment below inserts at
        ' the caret and leaves it after the new text, so the lines build up in order.
        TextBox1.Clear() 'clear this textbox before we get it to print

        ' CDbl throws on text that is not a number; this click relies on Button1 being enabled
        ' only after TextBox2 passed the IsNumeric and Min/Max check.
        desiredfreq = CDbl(TextBox2.Text) 'get the desired frequency from text box

        ' With no non-empty timer selected, the Else branch replaces the output with ERROR.
        If ComboBox1.SelectedItem <> "" Then

            TextBox1.SelectedText = "//Place this code in setup" & Environment.NewLine

            TextBox1.SelectedText = "cli();//stop interrupts" & Environment.NewLine

            If ComboBox1.SelectedItem = "Timer0" Then

                ' The emit step below chooses its lines by reading ComboBox2, not prescaler, so
                ' each divisor step must set both together.
                ComboBox2.SelectedItem = "0" 'first prescaler will be 1
                prescaler = 1
                ' Compare value = 16000000 / (prescaler × frequency) − 1. For 1000 Hz: 15999 at 1,
                ' 1999 at 8, then 249 at 64, which is under 256, so every later check fails and 64
                ' stays.
                comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)

                ' Each check moves to the next larger divisor only while the value still falls
                ' outside 0–255; once it fits, the value stops changing and all later checks are
                ' false.
                If comparematchreg >= 256 Then
                    prescaler = 8
                    ComboBox2.SelectedItem = "8"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 64
                    ComboBox2.SelectedItem = "64"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 256
                    ComboBox2.SelectedItem = "256"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 1024
                    ComboBox2.SelectedItem = "1024"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                ' Zeroing both control registers and the counter first lets the |= lines below
                ' start from a known state.
                TextBox1.SelectedText = "TCCR0A = 0;// set entire TCCR1A register to 0" & Environment.NewLine
                TextBox1.SelectedText = "TCCR0B = 0;// same for TCCR1B" & Environment.NewLine
                TextBox1.SelectedText = "TCNT0  = 0;//initialize counter value to 0" & Environment.NewLine

                ' The frequency is echoed as typed, not as the rounded value, so the generated
                ' comment shows the request rather than the exact resulting rate.
                TextBox1.SelectedText = "OCR0A = " & comparematchreg & ";//set compare match register for " & TextBox2.Text & " Hz increments" & Environment.NewLine
                TextBox1.SelectedText = "TCCR0A |= (1 << WGM01);//turn on ctc mode" & Environment.NewLine

                ' Exactly one of these matches, since ComboBox2 was last set by the divisor steps
                ' above; each emits the clock-select bits for that divisor.
                If ComboBox2.SelectedItem = "0" Then
                    TextBox1.SelectedText = "TCCR0B |= (1 << CS00);//prescaler = 0" & Environment.NewLine
                End If
                If ComboBox2.SelectedItem = "8" Then
                    TextBox1.SelectedText = "TCCR0B |= (1 << CS01);//prescaler = 8" & Environment.NewLine
                End If
                If ComboBox2.SelectedItem = "64" Then
                    TextBox1.SelectedText = "TCCR0B |= (1 << CS01) | (1 << CS00);//prescaler = 64" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "256") Then
                    TextBox1.SelectedText = "TCCR0B |= (1 << CS02);//prescaler = 256" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "1024") Then
                    TextBox1.SelectedText = "TCCR0B |= (1 << CS02) | (1 << CS00);//prescaler = 1024" & Environment.NewLine
                End If

                TextBox1.SelectedText = "TIMSK0 |= (1 << OCIE0A); // enable timer compare interrupt" & Environment.NewLine
                TextBox1.SelectedText = "sei();//allow interrupts" & Environment.NewLine
                ' Blank line separates the setup block from the interrupt handler block.
                TextBox1.SelectedText = "" & Environment.NewLine

                TextBox1.SelectedText = "//Place this code below setup" & Environment.NewLine
                TextBox1.SelectedText = "ISR(TIMER0_COMPA_vect){" & Environment.NewLine
                TextBox1.SelectedText = "//put your code here to run when interrupt is triggered" & Environment.NewLine
                TextBox1.SelectedText = "}" & Environment.NewLine

                ' Reached only when even 1024 left the value at 256 or more; replacing Text
                ' discards all the lines written above. For 60 Hz: 16000000/(1024×60) − 1 ≈ 259.4,
                ' stored as 259, so the error shows, while 61 Hz gives 255 and passes.
                If comparematchreg >= 256 Then
                    TextBox1.Text = "Error!" & Environment.NewLine & "compare match register value to high" & Environment.NewLine & "Minimum frequency is 61 Hz"
                End If

            End If

            If ComboBox1.SelectedItem = "Timer1" Then

                ComboBox2.SelectedItem = "0" 'first prescaler will be 1
                prescaler = 1
                ' Same search with a 0–65535 range. For 1 Hz: 15999999, 1999999, 249999, then
                ' 62499 at 256, which fits.
                comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)

                If comparematchreg >= 65536 Then
                    prescaler = 8
                    ComboBox2.SelectedItem = "8"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 65536 Then
                    prescaler = 64
                    ComboBox2.SelectedItem = "64"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 65536 Then
                    prescaler = 256
                    ComboBox2.SelectedItem = "256"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 65536 Then
                    prescaler = 1024
                    ComboBox2.SelectedItem = "1024"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                TextBox1.SelectedText = "TCCR1A = 0;// set entire TCCR1A register to 0" & Environment.NewLine
                TextBox1.SelectedText = "TCCR1B = 0;// same for TCCR1B" & Environment.NewLine
                TextBox1.SelectedText = "TCNT1  = 0;//initialize counter value to 0" & Environment.NewLine

                TextBox1.SelectedText = "OCR1A = " & comparematchreg & ";//set compare match register for " & TextBox2.Text & " Hz increments" & Environment.NewLine
                TextBox1.SelectedText = "TCCR1B |= (1 << WGM12);//turn on ctc mode" & Environment.NewLine

                If ComboBox2.SelectedItem = "0" Then
                    TextBox1.SelectedText = "TCCR1B |= (1 << CS10);//prescaler = 0" & Environment.NewLine
                End If
                If ComboBox2.SelectedItem = "8" Then
                    TextBox1.SelectedText = "TCCR1B |= (1 << CS11);//prescaler = 8" & Environment.NewLine
                End If
                If ComboBox2.SelectedItem = "64" Then
                    TextBox1.SelectedText = "TCCR1B |= (1 << CS11) | (1 << CS10);//prescaler = 64" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "256") Then
                    TextBox1.SelectedText = "TCCR1B |= (1 << CS12);//prescaler = 256" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "1024") Then
                    TextBox1.SelectedText = "TCCR1B |= (1 << CS12) | (1 << CS10);//prescaler = 1024" & Environment.NewLine
                End If
                TextBox1.SelectedText = "TIMSK1 |= (1 << OCIE1A); // enable timer compare interrupt" & Environment.NewLine
                TextBox1.SelectedText = "sei();//allow interrupts" & Environment.NewLine
                TextBox1.SelectedText = "" & Environment.NewLine

                TextBox1.SelectedText = "//Place this code below setup" & Environment.NewLine
                TextBox1.SelectedText = "ISR(TIMER1_COMPA_vect){" & Environment.NewLine
                TextBox1.SelectedText = "//put your code here to run when interrupt is triggered" & Environment.NewLine
                TextBox1.SelectedText = "}" & Environment.NewLine

                ' At Min, 0.24 Hz with 1024 gives 16000000/(1024×0.24) − 1 ≈ 65103, which fits, so
                ' a frequency at Min does not reach this branch.
                If comparematchreg >= 65536 Then
                    TextBox1.Text = "Error!" & Environment.NewLine & "compare match register value to high" & Environment.NewLine & "Minimum frequency is 240 mHz"
                End If

            End If

            If ComboBox1.SelectedItem = "Timer2" Then

                ComboBox2.SelectedItem = "0" 'first prescaler will be 1
                prescaler = 1
                ' Timer2 tries seven divisors, with 32 and 128 between the others. For 2000 Hz it
                ' stops at 32 with 249, where Timer0 goes on to 64 with 124.
                comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)

                If comparematchreg >= 256 Then
                    prescaler = 8
                    ComboBox2.SelectedItem = "8"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 32
                    ComboBox2.SelectedItem = "32"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 64
                    ComboBox2.SelectedItem = "64"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 128
                    ComboBox2.SelectedItem = "128"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 256
                    ComboBox2.SelectedItem = "256"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                If comparematchreg >= 256 Then
                    prescaler = 1024
                    ComboBox2.SelectedItem = "1024"
                    comparematchreg = ((16000000 / (prescaler * desiredfreq)) - 1)
                End If

                TextBox1.SelectedText = "TCCR2A = 0;// set entire TCCR1A register to 0" & Environment.NewLine
                TextBox1.SelectedText = "TCCR2B = 0;// same for TCCR1B" & Environment.NewLine
                TextBox1.SelectedText = "TCNT2  = 0;//initialize counter value to 0" & Environment.NewLine

                TextBox1.SelectedText = "OCR2A = " & comparematchreg & ";//set compare match register for " & TextBox2.Text & " Hz increments" & Environment.NewLine
                TextBox1.SelectedText = "TCCR2A |= (1 << WGM21);//turn on ctc mode" & Environment.NewLine

                ' Timer2's clock-select bits follow their own list of seven cases, one for each
                ' divisor set above.
                If ComboBox2.SelectedItem = "0" Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS20);//prescaler = 0" & Environment.NewLine
                End If
                If ComboBox2.SelectedItem = "8" Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS21);//prescaler = 8" & Environment.NewLine
                End If
                If ComboBox2.SelectedItem = "32" Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS21) | (1 << CS20);//prescaler = 32" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "64") Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS22);//prescaler = 64" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "128") Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS22) | (1 << CS20);//prescaler = 128" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "256") Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS22) | (1 << CS21);//prescaler = 256" & Environment.NewLine
                End If
                If (ComboBox2.SelectedItem = "1024") Then
                    TextBox1.SelectedText = "TCCR2B |= (1 << CS22) | (1 << CS21) | (1 << CS20);//prescaler = 1024" & Environment.NewLine
                End If
                TextBox1.SelectedText = "TIMSK2 |= (1 << OCIE2A); // enable timer compare interrupt" & Environment.NewLine
                TextBox1.SelectedText = "sei();//allow interrupts" & Environment.NewLine
                TextBox1.SelectedText = "" & Environment.NewLine

                TextBox1.SelectedText = "//Place this code below setup" & Environment.NewLine
                TextBox1.SelectedText = "ISR(TIMER2_COMPA_vect){" & Environment.NewLine
                TextBox1.SelectedText = "//put your code here to run when interrupt is triggered" & Environment.NewLine
                TextBox1.SelectedText = "}" & Environment.NewLine

                ' Same 256 limit and message as Timer0, checked after the last step at 1024.
                If comparematchreg >= 256 Then
                    TextBox1.Text = "Error!" & Environment.NewLine & "compare match register value to high" & Environment.NewLine & "Minimum frequency is 61 Hz"
                End If

            End If

        Else

            TextBox1.Text = "ERROR"

        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Copy only takes the current selection, hence selecting the full length first.
        TextBox1.Select(0, TextBox1.TextLength) 'select all
        TextBox1.Copy() 'copy to clip board
        TextBox1.Copy() 'copy to clip board twice to be safe
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        ' The label's text is handed to Process.Start unchanged, so whatever it shows is what gets
        ' opened.
        Process.Start(ToolStripStatusLabel1.Text) 'open the web address in the default browser
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        ' Any non-empty choice first disables TextBox2; only the three timer names below enable it
        ' again, so any other item leaves it disabled.
        If ComboBox1.SelectedItem <> "" Then
            TextBox2.Enabled = False
        End If

        If ComboBox1.SelectedItem = "Timer0" Then
            TextBox2.Enabled = True
            ' These limits drive the checks in TextBox2_TextChanged and
            ' ComboBox1_SelectedIndexChanged; 61 is the value Button1_Click's error message gives
            ' as the Timer0 minimum.
            Min = 61
            Max = 100000
            Label1.Text = "(Min 61Hz Max 100kHz)"
            ' Unlike the other timers, Timer0 leaves this notice in TextBox1 instead of clearing
            ' it; Button1 clears it before writing.
            TextBox1.Text = "This timer is used for program" & Environment.NewLine & "delay it may cause problems" & Environment.NewLine & "with your program."
        End If

        If ComboBox1.SelectedItem = "Timer1" Then
            TextBox2.Enabled = True
            ' At 0.24 Hz the Timer1 value at divisor 1024 is about 65103, inside the 0–65535
            ' range.
            Min = 0.24
            Max = 100000
            Label1.Text = "(Min 240mHz Max 100kHz)"
            TextBox1.Clear()
        End If

        If ComboBox1.SelectedItem = "Timer2" Then
            TextBox2.Enabled = True
            Min = 61
            Max = 100000
            Label1.Text = "(Min 61Hz Max 100kHz)"
            TextBox1.Clear()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text = "" Then
            ' Setting Text here raises TextChanged again; the text is then non-empty, so the
            ' refill happens only once. With no timer chosen Min is 0, so the box refills with 0.
            TextBox2.Text = Min
        End If
        ' Button1 is enabled only while the text is a number within Min and Max inclusive.
        If IsNumeric(TextBox2.Text) AndAlso CDbl(TextBox2.Text) >= Min AndAlso CDbl(TextBox2.Text) <= Max Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Runs when the timer changes with a frequency already typed, rechecking it against the
        ' new timer's Min and Max.
        If TextBox2.Text <> "" Then 'if text box 2 is not empty continue
            ' Checks the new timer's Min and Max and that a timer is selected.
            ' It leaves Button1 as it is when the box is empty.
            If IsNumeric(TextBox2.Text) AndAlso CDbl(TextBox2.Text) >= Min AndAlso CDbl(TextBox2.Text) <= Max And ComboBox1.SelectedItem <> "" Then
                Button1.Enabled = True
            Else
                Button1.Enabled = False
            End If 'only enable button1 if these conditions are met
        End If
    End Sub
End Class
