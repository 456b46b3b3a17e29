Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Drives the real frmMain through its controls, as a player does.
Public Class GameTests
    ''' <summary>
    ''' Exact text the game's message box must show for any entry it rejects, whether it is not a
    ''' number or lies outside 1 to 100.
    ''' </summary>
    Const BadInput As String = "Incorrect Input: You must enter a number between 1 and 100"
    ''' <summary>
    ''' Reflection handle to frmMain's private intNumber field, which the tests write to fix the
    ''' secret and read to check its range.
    ''' </summary>
    Shared ReadOnly SecretField As FieldInfo = GetType(frmMain).GetField("intNumber", BindingFlags.NonPublic Or BindingFlags.Instance)

    'Shows a new game whose secret number is known to the test, runs it, then closes the window.
    Private Shared Sub Play(secret As Integer, test As Action(Of frmMain))
        Dim form As New frmMain()
        Try
            form.Show()
            ' Written after Show, so any value the form picks while being shown is replaced by the
            ' known secret.
            SecretField.SetValue(form, secret)
            test(form)
        Finally
            ' Disposed in Finally so a failed assertion still removes the window. A leftover form
            ' in Application.OpenForms would be taken for a message box by Guess's closer.
            form.Dispose()
        End Try
    End Sub

    'Types the entry and clicks OK; returns the text of the message box it showed, closed here, or Nothing.
    Private Shared Function Guess(form As frmMain, entry As String) As String
        Dim message As String = Nothing
        ' A Windows Forms timer ticks on the UI thread. The modal message box pumps messages, so
        ' ticks run while PerformClick is still blocked inside the box.
        Dim closer As New Timer() With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    ' Any open form other than the game is treated as the message
                                    ' box. The first one found is read and closed, which ends its
                                    ' modal loop and lets PerformClick return.
                                    For Each open As Form In Application.OpenForms
                                        If open IsNot form Then
                                            message = CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open))
                                            open.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        ' The timer starts before the click because the click does not return until the box is
        ' closed. If no box appears, the click returns before a tick, and message stays Nothing.
        Try
            closer.Start()
            form.Controls("txtInput").Text = entry
            OK(form).PerformClick()
        Finally
            ' Disposing stops the timer so it cannot close a form opened by a later step.
            closer.Dispose()
        End Try
        Return message
    End Function

    Private Shared Function OK(form As frmMain) As Button
        Return CType(form.Controls("btnOK"), Button)
    End Function

    Private Shared Function Output(form As frmMain) As String
        Return form.Controls("lblOutput").Text
    End Function

    Private Shared Function Count(form As frmMain) As String
        Return form.Controls("lblGuessNum").Text
    End Function

    <Fact>
    Public Sub StartOpensANewGameAsMainForm()
        Dim title As String = Nothing, shown As String = Nothing, secret As Integer
        Dim main As frmMain = Nothing
        ' The entry point builds its own form, so a timer polls every 100 ms until a frmMain is
        ' open. It then records that form's state and closes it.
        Dim look As New Timer() With {.Interval = 100}
        AddHandler look.Tick, Sub()
                                  main = Application.OpenForms.OfType(Of frmMain)().LastOrDefault()
                                  If main Is Nothing Then Return
                                  look.Stop()
                                  title = main.Text
                                  shown = Count(main) & "|" & Output(main)
                                  secret = CInt(SecretField.GetValue(main))
                                  ' Closing the main form ends the application run, which lets the
                                  ' Invoke call below return.
                                  main.Close()
                              End Sub
        look.Start()
        'The program's own entry point: My.Application runs until its main form closes.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        look.Dispose()
        Assert.Equal("Number Guessing Game", title)
        ' "0|" means the guess counter reads 0 and the output label is empty.
        Assert.Equal("0|", shown)
        Assert.InRange(secret, 1, 100)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub WrongGuessesSayTooHighOrTooLowAndCount()
        Play(50, Sub(form)
                     ' With secret 50, guessing 100 is too high and shows no box. The counter goes
                     ' to 1 and the input box is cleared.
                     Assert.Null(Guess(form, "100"))
                     Assert.Equal("1", Count(form))
                     Assert.Equal("", form.Controls("txtInput").Text)
                     Assert.Null(Guess(form, "1"))
                     Assert.Equal("Guess: 100- is too high!" & vbNewLine & "Guess: 1- is too low!" & vbNewLine, Output(form))
                     Assert.Equal("2", Count(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub BadInputShowsTheMessageAndCountsNoGuess()
        Play(50, Sub(form)
                     ' "abc" is not a number, while 0 and 101 sit just outside 1 to 100. All three
                     ' are rejected and none is counted.
                     Assert.Equal(BadInput, Guess(form, "abc"))
                     Assert.Equal(BadInput, Guess(form, "0"))
                     Assert.Equal(BadInput, Guess(form, "101"))
                     Assert.Equal("0", Count(form))
                     Assert.Equal("", Output(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RepeatGuessShowsTheMessageAndCountsNoGuess()
        Play(50, Sub(form)
                     Guess(form, "70")
                     ' The second 70 is refused. The count and the output keep only the first
                     ' guess.
                     Assert.Equal("You cannot guess the same number twice!", Guess(form, "70"))
                     Assert.Equal("1", Count(form))
                     Assert.Equal("Guess: 70- is too high!" & vbNewLine, Output(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RightGuessWinsAndDisablesOK()
        Play(50, Sub(form)
                     Assert.Null(Guess(form, "50"))
                     Assert.Equal("Guess: 50- is the right answer! You win!" & vbNewLine, Output(form))
                     Assert.Equal("1", Count(form))
                     ' After a win the OK button is disabled, so no further guesses can be made.
                     Assert.False(OK(form).Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub TenWrongGuessesLoseAndDisableOK()
        Play(50, Sub(form)
                     ' Guesses 1 to 9 are all below 50. After them the count is 9 and OK is still
                     ' enabled.
                     For n As Integer = 1 To 9
                         Guess(form, CStr(n))
                     Next
                     Assert.True(OK(form).Enabled)
                     Guess(form, "10")
                     ' The tenth wrong guess writes its own too-low line and then the lose line
                     ' naming the secret.
                     Assert.EndsWith("Guess: 10- is too low!" & vbNewLine & "You Lose! The number was: 50 and you've used all ten of your guesses!" & vbNewLine, Output(form))
                     Assert.Equal("10", Count(form))
                     Assert.False(OK(form).Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub WinOnTheTenthGuessIsNoLoss()
        Play(50, Sub(form)
                     For n As Integer = 1 To 9
                         Guess(form, CStr(n))
                     Next
                     Guess(form, "50")
                     ' A win on the tenth guess ends with the win line and no lose line.
                     Assert.EndsWith("Guess: 9- is too low!" & vbNewLine & "Guess: 50- is the right answer! You win!" & vbNewLine, Output(form))
                     Assert.Equal("10", Count(form))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ResetGameClearsAndForgetsTheGuesses()
        Play(50, Sub(form)
                     Guess(form, "30")
                     Guess(form, "70")
                     Guess(form, "50")
                     ' Reset clears the counter and output, enables OK again and picks a new
                     ' secret within 1 to 100.
                     CType(form.Controls("btnReset"), Button).PerformClick()
                     Assert.Equal("0|", Count(form) & "|" & Output(form))
                     Assert.True(OK(form).Enabled)
                     Assert.InRange(CInt(SecretField.GetValue(form)), 1, 100)
                     ' 70 was guessed before the reset, yet it is accepted now without a box, so
                     ' the repeat check starts over.
                     Assert.Null(Guess(form, "70"))
                     Assert.Equal("1", Count(form))
                 End Sub)
    End Sub

    'Entries are read as Visual Basic reads numbers, halves rounded to even, and huge ones and NaN fail the range check.
    <Fact>
    Public Sub EntriesAreReadAsVisualBasicNumbers()
        Play(50, Sub(form)
                     Guess(form, "2.5")
                     Guess(form, "3.5")
                     ' &H10 is Visual Basic hexadecimal for 16, which is still too low against 50.
                     Guess(form, "&H10")
                     Assert.Equal("Guess: 2- is too low!" & vbNewLine & "Guess: 4- is too low!" & vbNewLine & "Guess: 16- is too low!" & vbNewLine, Output(form))
                     ' A trailing minus, 100000 and NaN are each rejected, so the count stays at
                     ' the three accepted entries.
                     Assert.Equal(BadInput, Guess(form, "5-"))
                     Assert.Equal(BadInput, Guess(form, "100000"))
                     Assert.Equal(BadInput, Guess(form, "NaN"))
                     Assert.Equal("3", Count(form))
                 End Sub)
    End Sub
End Class
