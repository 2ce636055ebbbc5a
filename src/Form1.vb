' Encrypts and decrypts text on a form by laying up to 962 characters into a grid of 26 rows by 37
' columns. Each character is substituted, and then the columns inside every row are shuffled. The
' encrypt handler reads txtOriginal and writes txtEncrypted. The decrypt handler reads
' txtEncrypted and writes txtOriginal, using tables that mirror the encrypt tables entry for
' entry. The two handlers share no fields and pass data only through the two text boxes, so
' decrypting depends on txtEncrypted holding output from the encrypt handler; the remaining
' handlers clear either box or end the program.
Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Builds the cipher text in three passes over the grid: fill and substitute, move each cell to
    ''' a new column in the same row, then read the rows top to bottom. Cells past the end of the
    ''' input are filled too, so the result is always 26 × 37 = 962 characters long whatever the
    ''' input length. Input beyond 962 characters is never read.
    ''' </summary>
    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        Dim Original As String
        Dim Replacement As String
        Dim Encrypted As String
        ' Dimensioned (25, 37), so indices run 0–25 and 0–37, but the loops use only columns 1–37
        ' and column 0 stays unused. RArray receives the shuffled copy of OArray row by row.
        Dim OArray(25, 37) As String
        Dim RArray(25, 37) As String
        ' count is the 1-based position in Original of the next character. It starts at zero and
        ' is advanced before each Mid call, so cell (vrow, vcol) takes character vrow * 37 + vcol;
        ' for example, (1, 1) takes character 38.
        Dim count As Integer

        Original = txtOriginal.Text
        Encrypted = ""

        ' Only a completely empty box is refused; any other text, even text made only of spaces,
        ' goes ahead.
        If Original = "" Then
            MessageBox.Show("no input")
            Exit Sub
        End If

        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                count = count + 1
                ' Mid returns an empty string once count passes the length of Original. That empty
                ' value falls through to Case Else below, so every cell after the end of the input
                ' becomes "M", the same code a space gets.
                Replacement = Mid(Original, count, 1)
                ' Upper-casing gives both letter cases the same code, so lowercase input comes
                ' back as uppercase after decrypting.
                Replacement = Replacement.ToUpper
                ' Substitution table over 26 letters, space and ten digits, with 37 distinct
                ' outputs. btnDecrypt_Click holds the reverse table; for example, A becomes W here
                ' and W becomes A there. Q maps to a space, so spaces in the cipher text are real
                ' characters, not padding.
                Select Case Replacement
                    Case "A"
                        OArray(vrow, vcol) = "W"
                    Case "B"
                        OArray(vrow, vcol) = "P"
                    Case "C"
                        OArray(vrow, vcol) = "S"
                    Case "D"
                        OArray(vrow, vcol) = "Q"
                    Case "E"
                        OArray(vrow, vcol) = "Z"
                    Case "F"
                        OArray(vrow, vcol) = "R"
                    Case "G"
                        OArray(vrow, vcol) = "V"
                    Case "H"
                        OArray(vrow, vcol) = "A"
                    Case "I"
                        OArray(vrow, vcol) = "F"
                    Case "J"
                        OArray(vrow, vcol) = "G"
                    Case "K"
                        OArray(vrow, vcol) = "X"
                    Case "L"
                        OArray(vrow, vcol) = "O"
                    Case "M"
                        OArray(vrow, vcol) = "Y"
                    Case "N"
                        OArray(vrow, vcol) = "C"
                    Case "O"
                        OArray(vrow, vcol) = "E"
                    Case "P"
                        OArray(vrow, vcol) = "N"
                    Case "Q"
                        OArray(vrow, vcol) = " "
                    Case "R"
                        OArray(vrow, vcol) = "D"
                    Case "S"
                        OArray(vrow, vcol) = "T"
                    Case "T"
                        OArray(vrow, vcol) = "J"
                    Case "U"
                        OArray(vrow, vcol) = "I"
                    Case "V"
                        OArray(vrow, vcol) = "H"
                    Case "W"
                        OArray(vrow, vcol) = "U"
                    Case "X"
                        OArray(vrow, vcol) = "K"
                    Case "Y"
                        OArray(vrow, vcol) = "B"
                    Case "Z"
                        OArray(vrow, vcol) = "L"
                    Case " "
                        OArray(vrow, vcol) = "M"
                    Case "0"
                        OArray(vrow, vcol) = "8"
                    Case "1"
                        OArray(vrow, vcol) = "0"
                    Case "2"
                        OArray(vrow, vcol) = "9"
                    Case "3"
                        OArray(vrow, vcol) = "3"
                    Case "4"
                        OArray(vrow, vcol) = "1"
                    Case "5"
                        OArray(vrow, vcol) = "2"
                    Case "6"
                        OArray(vrow, vcol) = "4"
                    Case "7"
                        OArray(vrow, vcol) = "5"
                    Case "8"
                        OArray(vrow, vcol) = "7"
                    Case "9"
                        OArray(vrow, vcol) = "6"
                    ' Punctuation, line breaks and any other unlisted characters are folded to
                    ' "M", so they decrypt as spaces and their original values are lost.
                    Case Else
                        OArray(vrow, vcol) = "M"
                End Select

            Next
        Next
        ' Moves every cell to a fixed new column within its own row. Columns 1–25 are shuffled
        ' among themselves, columns 27–36 among themselves, and columns 26 and 37 stay put. Each
        ' target column is hit exactly once, so every RArray cell in columns 1–37 gets a value.
        ' Example: input "Hi" gives A at (0,1) and F at (0,2), which land in columns 9 and 13, so
        ' row 0 reads eight Ms, A, three Ms, F, then 24 Ms.
        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                Select Case vcol
                    Case 1
                        RArray(vrow, 9) = OArray(vrow, vcol)
                    Case 2
                        RArray(vrow, 13) = OArray(vrow, vcol)
                    Case 3
                        RArray(vrow, 16) = OArray(vrow, vcol)
                    Case 4
                        RArray(vrow, 22) = OArray(vrow, vcol)
                    Case 5
                        RArray(vrow, 11) = OArray(vrow, vcol)
                    Case 6
                        RArray(vrow, 14) = OArray(vrow, vcol)
                    Case 7
                        RArray(vrow, 3) = OArray(vrow, vcol)
                    Case 8
                        RArray(vrow, 1) = OArray(vrow, vcol)
                    Case 9
                        RArray(vrow, 4) = OArray(vrow, vcol)
                    Case 10
                        RArray(vrow, 21) = OArray(vrow, vcol)
                    Case 11
                        RArray(vrow, 19) = OArray(vrow, vcol)
                    Case 12
                        RArray(vrow, 25) = OArray(vrow, vcol)
                    Case 13
                        RArray(vrow, 23) = OArray(vrow, vcol)
                    Case 14
                        RArray(vrow, 20) = OArray(vrow, vcol)
                    Case 15
                        RArray(vrow, 2) = OArray(vrow, vcol)
                    Case 16
                        RArray(vrow, 12) = OArray(vrow, vcol)
                    Case 17
                        RArray(vrow, 24) = OArray(vrow, vcol)
                    Case 18
                        RArray(vrow, 17) = OArray(vrow, vcol)
                    Case 19
                        RArray(vrow, 10) = OArray(vrow, vcol)
                    Case 20
                        RArray(vrow, 5) = OArray(vrow, vcol)
                    Case 21
                        RArray(vrow, 7) = OArray(vrow, vcol)
                    Case 22
                        RArray(vrow, 6) = OArray(vrow, vcol)
                    Case 23
                        RArray(vrow, 15) = OArray(vrow, vcol)
                    Case 24
                        RArray(vrow, 8) = OArray(vrow, vcol)
                    Case 25
                        RArray(vrow, 18) = OArray(vrow, vcol)
                    Case 26
                        RArray(vrow, 26) = OArray(vrow, vcol)
                    Case 27
                        RArray(vrow, 36) = OArray(vrow, vcol)
                    Case 28
                        RArray(vrow, 33) = OArray(vrow, vcol)
                    Case 29
                        RArray(vrow, 32) = OArray(vrow, vcol)
                    Case 30
                        RArray(vrow, 31) = OArray(vrow, vcol)
                    Case 31
                        RArray(vrow, 30) = OArray(vrow, vcol)
                    Case 32
                        RArray(vrow, 28) = OArray(vrow, vcol)
                    Case 33
                        RArray(vrow, 29) = OArray(vrow, vcol)
                    Case 34
                        RArray(vrow, 35) = OArray(vrow, vcol)
                    Case 35
                        RArray(vrow, 27) = OArray(vrow, vcol)
                    Case 36
                        RArray(vrow, 34) = OArray(vrow, vcol)
                    Case 37
                        RArray(vrow, 37) = OArray(vrow, vcol)
                End Select

            Next
        Next
        ' Rows are read 0 to 25 and columns 1 to 37, the same order the fill loop used, so only
        ' the shuffle within each row changes character positions.
        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                Encrypted = Encrypted & RArray(vrow, vcol)
            Next
        Next
        ' The full 962-character string, padding Ms included, replaces whatever txtEncrypted held
        ' before.
        txtEncrypted.Text = Encrypted

    End Sub

    ''' <summary>
    ''' End terminates the whole application immediately rather than just closing this form.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        End

    End Sub

    Private Sub btnClearO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearO.Click

        ' Clears only the input box; the encrypted box keeps its text.
        txtOriginal.Clear()

    End Sub

    Private Sub btnClearE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearE.Click

        ' Clears only the cipher box, so a later decrypt reports no input until new cipher text is
        ' entered.
        txtEncrypted.Clear()

    End Sub

    ''' <summary>
    ''' Reverses btnEncrypt_Click. It loads the cipher text into the same 26 × 37 grid, maps each
    ''' character back through the inverse table, returns each cell to its pre-shuffle column, and
    ''' reads the rows out into txtOriginal. The output is always 962 characters, because padding
    ''' and unknown characters become spaces. A short message therefore comes back followed by
    ''' trailing spaces.
    ''' </summary>
    Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click


        Dim Encrypted As String
        Dim Decrypted As String
        Dim OArray(25, 37) As String
        Dim DArray(25, 37) As String
        ' Same 1-based running position as in the encrypt handler. Because the cell order matches,
        ' (vrow, vcol) here holds what the encrypt handler wrote to RArray(vrow, vcol).
        Dim count As Integer


        Encrypted = txtEncrypted.Text
        If Encrypted = "" Then
            MessageBox.Show("no input")
            Exit Sub
        End If


        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                count = count + 1
                ' Positions past the end of the text leave an empty string in the cell, which the
                ' table below turns into a space.
                OArray(vrow, vcol) = Mid(Encrypted, count, 1)

            Next
        Next

        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                ' Exact inverse of the encrypt table; for example, M goes back to a space and a
                ' space goes back to Q. ToUpper makes lowercase cipher text decode the same as
                ' uppercase.
                Select Case OArray(vrow, vcol).ToUpper
                    Case "A"
                        OArray(vrow, vcol) = "H"
                    Case "B"
                        OArray(vrow, vcol) = "Y"
                    Case "C"
                        OArray(vrow, vcol) = "N"
                    Case "D"
                        OArray(vrow, vcol) = "R"
                    Case "E"
                        OArray(vrow, vcol) = "O"
                    Case "F"
                        OArray(vrow, vcol) = "I"
                    Case "G"
                        OArray(vrow, vcol) = "J"
                    Case "H"
                        OArray(vrow, vcol) = "V"
                    Case "I"
                        OArray(vrow, vcol) = "U"
                    Case "J"
                        OArray(vrow, vcol) = "T"
                    Case "K"
                        OArray(vrow, vcol) = "X"
                    Case "L"
                        OArray(vrow, vcol) = "Z"
                    Case "M"
                        OArray(vrow, vcol) = " "
                    Case "N"
                        OArray(vrow, vcol) = "P"
                    Case "O"
                        OArray(vrow, vcol) = "L"
                    Case "P"
                        OArray(vrow, vcol) = "B"
                    Case "Q"
                        OArray(vrow, vcol) = "D"
                    Case "R"
                        OArray(vrow, vcol) = "F"
                    Case "S"
                        OArray(vrow, vcol) = "C"
                    Case "T"
                        OArray(vrow, vcol) = "S"
                    Case "U"
                        OArray(vrow, vcol) = "W"
                    Case "V"
                        OArray(vrow, vcol) = "G"
                    Case "W"
                        OArray(vrow, vcol) = "A"
                    Case "X"
                        OArray(vrow, vcol) = "K"
                    Case "Y"
                        OArray(vrow, vcol) = "M"
                    Case "Z"
                        OArray(vrow, vcol) = "E"
                    Case " "
                        OArray(vrow, vcol) = "Q"
                    Case "0"
                        OArray(vrow, vcol) = "1"
                    Case "1"
                        OArray(vrow, vcol) = "4"
                    Case "2"
                        OArray(vrow, vcol) = "5"
                    Case "3"
                        OArray(vrow, vcol) = "3"
                    Case "4"
                        OArray(vrow, vcol) = "6"
                    Case "5"
                        OArray(vrow, vcol) = "7"
                    Case "6"
                        OArray(vrow, vcol) = "9"
                    Case "7"
                        OArray(vrow, vcol) = "8"
                    Case "8"
                        OArray(vrow, vcol) = "0"
                    Case "9"
                        OArray(vrow, vcol) = "2"
                    ' An empty cell left by a short cipher text, or any character the encrypt
                    ' table never produces, becomes a space.
                    Case Else
                        OArray(vrow, vcol) = " "
                End Select

            Next
        Next
        ' Each case sends a column back to the column the encrypt shuffle took it from. For
        ' example, encrypt moved 1 to 9, so 9 returns to 1 here; encrypt moved 15 to 2, so 2
        ' returns to 15. Columns 26 and 37 stay fixed in both directions.
        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                Select Case vcol
                    Case 1
                        DArray(vrow, 8) = OArray(vrow, vcol)
                    Case 2
                        DArray(vrow, 15) = OArray(vrow, vcol)
                    Case 3
                        DArray(vrow, 7) = OArray(vrow, vcol)
                    Case 4
                        DArray(vrow, 9) = OArray(vrow, vcol)
                    Case 5
                        DArray(vrow, 20) = OArray(vrow, vcol)
                    Case 6
                        DArray(vrow, 22) = OArray(vrow, vcol)
                    Case 7
                        DArray(vrow, 21) = OArray(vrow, vcol)
                    Case 8
                        DArray(vrow, 24) = OArray(vrow, vcol)
                    Case 9
                        DArray(vrow, 1) = OArray(vrow, vcol)
                    Case 10
                        DArray(vrow, 19) = OArray(vrow, vcol)
                    Case 11
                        DArray(vrow, 5) = OArray(vrow, vcol)
                    Case 12
                        DArray(vrow, 16) = OArray(vrow, vcol)
                    Case 13
                        DArray(vrow, 2) = OArray(vrow, vcol)
                    Case 14
                        DArray(vrow, 6) = OArray(vrow, vcol)
                    Case 15
                        DArray(vrow, 23) = OArray(vrow, vcol)
                    Case 16
                        DArray(vrow, 3) = OArray(vrow, vcol)
                    Case 17
                        DArray(vrow, 18) = OArray(vrow, vcol)
                    Case 18
                        DArray(vrow, 25) = OArray(vrow, vcol)
                    Case 19
                        DArray(vrow, 11) = OArray(vrow, vcol)
                    Case 20
                        DArray(vrow, 14) = OArray(vrow, vcol)
                    Case 21
                        DArray(vrow, 10) = OArray(vrow, vcol)
                    Case 22
                        DArray(vrow, 4) = OArray(vrow, vcol)
                    Case 23
                        DArray(vrow, 13) = OArray(vrow, vcol)
                    Case 24
                        DArray(vrow, 17) = OArray(vrow, vcol)
                    Case 25
                        DArray(vrow, 12) = OArray(vrow, vcol)
                    Case 26
                        DArray(vrow, 26) = OArray(vrow, vcol)
                    Case 27
                        DArray(vrow, 35) = OArray(vrow, vcol)
                    Case 28
                        DArray(vrow, 32) = OArray(vrow, vcol)
                    Case 29
                        DArray(vrow, 33) = OArray(vrow, vcol)
                    Case 30
                        DArray(vrow, 31) = OArray(vrow, vcol)
                    Case 31
                        DArray(vrow, 30) = OArray(vrow, vcol)
                    Case 32
                        DArray(vrow, 29) = OArray(vrow, vcol)
                    Case 33
                        DArray(vrow, 28) = OArray(vrow, vcol)
                    Case 34
                        DArray(vrow, 36) = OArray(vrow, vcol)
                    Case 35
                        DArray(vrow, 34) = OArray(vrow, vcol)
                    Case 36
                        DArray(vrow, 27) = OArray(vrow, vcol)
                    Case 37
                        DArray(vrow, 37) = OArray(vrow, vcol)
                End Select

            Next
        Next
        For vrow As Integer = 0 To 25
            For vcol As Integer = 1 To 37
                ' Decrypted starts as Nothing, which the & operator treats as an empty string, so
                ' the first append needs no separate initialisation.
                Decrypted = Decrypted & DArray(vrow, vcol)
            Next
        Next

        ' The decoded text is uppercase and padded with trailing spaces out to 962 characters, and
        ' it overwrites whatever was in txtOriginal; encrypting "Hi" and decrypting gives "HI"
        ' followed by 960 spaces.
        txtOriginal.Text = Decrypted

    End Sub

End Class
