Public Class frmMain
    'Class Variables needed:
    'Declaring the variables & array to be used throughout the program:
    'for number generation:
    Dim intNumber As Integer
    'guess counter:
    Dim accumulator As Integer = 0
    'guess storage & matching:
    Dim aryGuess(9) As Integer
    'output:
    Dim output As String
    'general purpose:
    Dim counter As Integer = 0
    'parsing the gussed input value to an integer:
    Dim integerGuess As Integer
    'In this line the first function that will need to be called when the form loads is the generate function:
    Private Sub GenerateNumber()
        ' accumulator counts every answered guess, including the winning one. counter counts only
        ' the stored wrong guesses, so after a win they differ by one.
        accumulator = 0
        counter = 0
        'within the following loop, purpose is to set values in the array to 0 so in each round the value isn't counted
        'as being guessed before.
        For index As Integer = 0 To 9
            ' Zero works as the "not guessed" marker because an accepted guess is always 1 to 100,
            ' so an unused slot never matches.
            aryGuess(index) = 0
        Next
        'clears the guess box and the output box so you can play again:
        txtInput.Clear() 'guess only
        lblOutput.Text = "" 'output box
        lblGuessNum.Text = "" 'the guess accumulator
        'sets the button to enabled state so you can begin to play again if last round was won:
        btnOK.Enabled = True
        'random generation of the number to be matched against the users input
        Dim randomNum As New Random()
        ' Random.Next excludes its upper bound, so the secret number is 1 to 100.
        intNumber = randomNum.Next(1, 101)
        'sets the display of the summary accumulator to zero:
        lblGuessNum.Text = "0"
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'sub call to generate the number:
        GenerateNumber()
        'resetting the array to 0
        For index As Integer = 0 To 9
            aryGuess(index) = 0
        Next
    End Sub
    'The following sub is called when the user hits the ok button and is also called within the tracking & storing of values section:
    Private Sub guessAccumulator()
        'counts the number of times the user has guessed
        accumulator += 1
        'displays the current number of times the user has guessed in the label near the guess box
        lblGuessNum.Text = Convert.ToString(accumulator)
    End Sub
    'The following sub is called when the user hits the ok button and is also called within the tracking & storing of values section:
    Private Sub StoreValue()
        'variable value is put into the array and then the counter that counts the number of times the user has submited an ok
        'value is incremented:
        aryGuess(counter) = integerGuess
        ' Only wrong guesses are stored. The OK button is disabled after the tenth guess, so
        ' counter stays within 0..9 when it is used as an index.
        counter += 1
    End Sub
    'The following sub is called when the user hits the ok button and is also called within the tracking & storing of values section:
    Private Sub Clear()
        txtInput.Clear()
        ' Focus puts the cursor back in the guess box for the next entry.
        txtInput.Focus()
    End Sub
    'The following sub is called when the user hits the ok button and is also called within the tracking & storing of values section:
    Private Sub Write()
        ' Output lines build up for the whole round and are only cleared by GenerateNumber.
        lblOutput.Text = lblOutput.Text & output & vbNewLine
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'The following checks to see if the entered value is in fact a numeric value, it uses a message box if it is not:
        If Not IsNumeric(txtInput.Text) Then
            MsgBox("Incorrect Input: You must enter a number between 1 and 100")
            Clear() 'calls sub-rutine to clear the text box
        Else
            'guessedNum is given the value of the entered number, converted to a double instead of a string
            Dim guessedNum As Double = CDbl(txtInput.Text)
            ' Clamping to -1..101 (NaN, which IsNumeric accepts, to -1) before Convert.ToInt16 keeps very
            ' large entries and NaN from overflowing Int16, and anything outside 1..100 still fails the
            ' range check. Convert.ToInt16 rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
            integerGuess = Convert.ToInt16(If(Double.IsNaN(guessedNum), -1, Math.Min(Math.Max(guessedNum, -1), 101)))
            'Then the value is checked to see if it's within the set range which is between 1 & 100:
            If integerGuess > 100 Or integerGuess < 1 Then
                MsgBox("Incorrect Input: You must enter a number between 1 and 100")
                Clear()
            Else
                'Finally if the value is numeric and to, if it is within the number range is checked to see if it has been guessed 
                'before, if not:
                Dim matchValue As Boolean
                'loop for checking if value has previously been entered in the txtInput, if it has messagebox displays an error
                For index As Integer = 0 To 9
                    ' All ten slots are scanned, including unused zero slots, which is harmless
                    ' for the same reason.
                    If aryGuess(index) = integerGuess Then
                        matchValue = True
                    End If
                Next
                If matchValue = True Then 'If the previous value equals the current value a message is displayed & clear function called & "cls"
                    MsgBox("You cannot guess the same number twice!")
                    Clear()
                Else
                    'synarios of possibility:
                    'user arrives at the correct number & wins; will not have to clear because will not be allowed
                    'to continue to play if the user wins and the button is disabled. 
                    If integerGuess = intNumber Then
                        output = ("Guess: " & integerGuess & "- is the right answer! You win!")
                        guessAccumulator() 'This is the sub that parses the count of how many times the user has guessed
                        ' Disabling OK is what stops further guesses. Only GenerateNumber enables
                        ' it again.
                        btnOK.Enabled = False 'Disables the button again until the user decides to reset the game
                        Write() 'sub output is added to the output var
                        Clear() 'sub rutine to clear text box and set focus
                    ElseIf integerGuess > intNumber Then 'user guessed to high; clear because no win & user has lost
                        output = ("Guess: " & integerGuess & "- is too high!") 'outputs that guess is too high
                        StoreValue() 'parses the new guess value into the array & increments the counter
                        guessAccumulator() 'This is the sub that parses the count of how many times the user has guessed
                        Write() 'sub output is added to the output var
                        Clear() 'sub rutine to clear text box and set focus
                    Else 'user guessed to low; clear because no win & user has lost
                        output = ("Guess: " & integerGuess & "- is too low!") 'outputs that guess is too low
                        StoreValue() 'parses the new guess value into the array & increments the counter
                        guessAccumulator() 'This is the sub that parses the count of how many times the user has guessed
                        Write() 'sub output is added to the output var
                        Clear() 'sub rutine to clear text box and set focus
                    End If
                End If
                ' This check also runs after a rejected repeat, but accumulator has not changed
                ' then. A win on the tenth guess is excluded by the second test.
                If accumulator = 10 And integerGuess <> intNumber Then
                    output = ("You Lose! The number was: " & intNumber & " and you've used all ten of your guesses!")
                    Write()
                    Clear()
                    btnOK.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reset reuses the start-up routine, so every counter, stored guess and display is cleared and
    ''' a new number is picked.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        GenerateNumber()
    End Sub
End Class
