<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test opens the program's own Form1 and drives its controls as a user would.
Public Class Form1Tests

    ''' <summary>
    ''' Shows a fresh Form1 and pumps pending window messages once, so the form's load-time setup
    ''' has run before any test reads or sets a control.
    ''' </summary>
    Private Function OpenForm() As Form
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Function Find(form As Form, name As String) As Object
        ' Looks up only the form's direct children by Name; the Object result makes every property
        ' use in the tests late-bound, and an unknown name returns Nothing, so the next member
        ' access throws.
        Return form.Controls(name)
    End Function

    <Fact>
    Public Sub ChoosingATimerShowsItsRangeAndNote()
        Using form = OpenForm()
            Find(form, "ComboBox1").SelectedItem = "Timer0"
            Assert.Equal("(Min 61Hz Max 100kHz)", Find(form, "Label1").Text)
            Assert.True(Find(form, "TextBox2").Enabled)
            Assert.StartsWith("This timer is used for program", Find(form, "TextBox1").Text)

            Find(form, "ComboBox1").SelectedItem = "Timer1"
            Assert.Equal("(Min 240mHz Max 100kHz)", Find(form, "Label1").Text)
            ' Switching to Timer1 clears the note that Timer0 had put in TextBox1.
            Assert.Equal("", Find(form, "TextBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub RunIsEnabledOnlyInsideTheRangeAndAnEmptyBoxTakesTheMinimum()
        Using form = OpenForm()
            Find(form, "ComboBox1").SelectedItem = "Timer0"
            ' The assertions rely on each Text assignment updating Button1 at once, with no extra
            ' message pumping.
            Find(form, "TextBox2").Text = "1000"
            Assert.True(Find(form, "Button1").Enabled)
            Find(form, "TextBox2").Text = "60"
            Assert.False(Find(form, "Button1").Enabled)
            Find(form, "TextBox2").Text = "100001"
            Assert.False(Find(form, "Button1").Enabled)
            Find(form, "TextBox2").Text = ""
            ' An emptied box is refilled with the selected timer's minimum, here 61 from Timer0's
            ' range, and that value enables Run.
            Assert.Equal("61", Find(form, "TextBox2").Text)
            Assert.True(Find(form, "Button1").Enabled)
            Find(form, "TextBox2").Text = "-"
            Assert.False(Find(form, "Button1").Enabled)
            ' The leftover "-" still keeps Run disabled after the timer changes, and after "0" is
            ' typed Timer2 keeps it disabled too.
            Find(form, "ComboBox1").SelectedItem = "Timer1"
            Assert.False(Find(form, "Button1").Enabled)
            Find(form, "TextBox2").Text = "0"
            Find(form, "ComboBox1").SelectedItem = "Timer2"
            Assert.False(Find(form, "Button1").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The Timer0 and Timer2 rows expect the same prescaler 64 and compare value 249, but different
    ''' register names and clock-select bits.
    ''' </summary>
    <Theory>
    <InlineData("Timer0", "64", "OCR0A = 249;", "TCCR0B |= (1 << CS01) | (1 << CS00)")>
    <InlineData("Timer1", "0", "OCR1A = 15999;", "TCCR1B |= (1 << CS10)")>
    <InlineData("Timer2", "64", "OCR2A = 249;", "TCCR2B |= (1 << CS22)")>
    Public Sub RunAt1000HzPicksThePrescalerAndWritesTheCode(timer As String, prescaler As String, compare As String, clockSelect As String)
        Using form = OpenForm()
            Find(form, "ComboBox1").SelectedItem = timer
            Find(form, "TextBox2").Text = "1000"
            Find(form, "Button1").PerformClick()
            Assert.Equal(prescaler, Find(form, "ComboBox2").Text)
            Dim code As String = Find(form, "TextBox1").Text
            Assert.Contains(compare, code)
            Assert.Contains(clockSelect, code)
            ' Substring(5) drops "Timer", so "Timer1" checks for ISR(TIMER1_COMPA_vect){.
            Assert.Contains("ISR(TIMER" & timer.Substring(5) & "_COMPA_vect){", code)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsTheWholeCodeOnTheClipboard()
        Using form = OpenForm()
            Find(form, "ComboBox1").SelectedItem = "Timer0"
            Find(form, "TextBox2").Text = "1000"
            Find(form, "Button1").PerformClick()
            ' Clearing first means leftover clipboard text can't make the comparison pass.
            Clipboard.Clear()
            Find(form, "Button2").PerformClick()
            Assert.Equal(Find(form, "TextBox1").Text, Clipboard.GetText())
        End Using
    End Sub
End Class
