' Drives the real Form1 as the program runs it. All form tests stay in this one class: xunit runs
' classes in parallel, and Mono's WinForms aborts the run when two threads drive forms at once.
Public Class Form1Tests
    Implements IDisposable

    Private Const GridSize As Integer = 26 * 37

    Private Shared Function Box(form As Crypto_program.Form1, name As String) As TextBox
        Return CType(form.Controls(name), TextBox)
    End Function

    Private Shared Sub Press(form As Crypto_program.Form1, name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    ' Puts text into the source box of a shown window, presses the button, returns the target box.
    Private Shared Function Run(button As String, source As String, text As String, target As String) As String
        Using form As New Crypto_program.Form1()
            form.Show()
            Box(form, source).Text = text
            Press(form, button)
            Return Box(form, target).Text
        End Using
    End Function

    Private Shared Function Encrypt(text As String) As String
        Return Run("btnEncrypt", "txtOriginal", text, "txtEncrypted")
    End Function

    Private Shared Function Decrypt(cipher As String) As String
        Return Run("btnDecrypt", "txtEncrypted", cipher, "txtOriginal")
    End Function

    ' Mono removes a disposed form's window only when messages are next handled; until then the
    ' start test's window search would find it.
    Public Sub Dispose() Implements IDisposable.Dispose
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowAndEndExitsWithZero()
        Dim exe = GetType(Crypto_program.Form1).Assembly.Location
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Try
                Dim search = Process.Start(New ProcessStartInfo("timeout", "60 xdotool search --sync --name ""Encryption Demonstration""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim window = search.StandardOutput.ReadLine()
                search.WaitForExit()
                Assert.False(String.IsNullOrEmpty(window), "the window did not open")
                Process.Start("xdotool", "key --window " & window & " alt+e").WaitForExit()
                Assert.True(program.WaitForExit(30000), "End did not end the program")
                Assert.Equal(0, program.ExitCode)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EncryptSubstitutesAndShufflesColumnsIntoTheLowerBox()
        Dim expected = New String("M"c, GridSize).ToCharArray()
        expected(8) = "W"c
        expected(12) = "P"c
        Assert.Equal(New String(expected), Encrypt("AB"))
    End Sub

    <Fact>
    Public Sub DecryptBringsBackTheUpperCasedTextPaddedWithSpaces()
        Dim text = "The quick brown fox, 0123456789 jumps over the lazy dog!"
        Assert.Equal("THE QUICK BROWN FOX  0123456789 JUMPS OVER THE LAZY DOG ".PadRight(GridSize), Decrypt(Encrypt(text)))
    End Sub

    <Fact>
    Public Sub ClearOAndClearEEachEmptyOnlyTheirOwnBox()
        Using form As New Crypto_program.Form1()
            form.Show()
            Box(form, "txtOriginal").Text = "plain"
            Box(form, "txtEncrypted").Text = "cipher"
            Press(form, "btnClearO")
            Assert.Equal("", Box(form, "txtOriginal").Text)
            Assert.Equal("cipher", Box(form, "txtEncrypted").Text)
            Box(form, "txtOriginal").Text = "plain"
            Press(form, "btnClearE")
            Assert.Equal("", Box(form, "txtEncrypted").Text)
            Assert.Equal("plain", Box(form, "txtOriginal").Text)
        End Using
    End Sub

    <Theory>
    <InlineData("btnEncrypt", "txtOriginal", "txtEncrypted")>
    <InlineData("btnDecrypt", "txtEncrypted", "txtOriginal")>
    Public Sub AnEmptyBoxShowsNoInputAndLeavesTheOtherBox(button As String, source As String, target As String)
        Using form As New Crypto_program.Form1()
            form.Show()
            Box(form, target).Text = "kept"
            ' The message box is modal; a timer on the same thread closes it once it is open.
            Dim shown = False
            Using closer As New Timer With {.Interval = 100}
                AddHandler closer.Tick,
                    Sub()
                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If Not TypeOf open Is Crypto_program.Form1 Then
                                shown = True
                                open.Close()
                            End If
                        Next
                    End Sub
                closer.Start()
                Press(form, button)
            End Using
            Assert.True(shown, "no message box appeared")
            Assert.Equal("", Box(form, source).Text)
            Assert.Equal("kept", Box(form, target).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TextPastTheGridIsDropped()
        Assert.Equal(New String("K"c, GridSize), Encrypt(New String("X"c, GridSize) & "ABC"))
    End Sub

    <Fact>
    Public Sub MissingCellsOfAShortCiphertextDecryptAsSpaces()
        ' Cipher column 1 goes back to column 8; the other 961 cells are missing, not Q.
        Assert.Equal(("       A").PadRight(GridSize), Decrypt("W"))
    End Sub

End Class
