Option Compare Text

''' <summary>
''' Modal prompt that either checks a typed password against the one stored in
''' My.Settings.FeedIndexCode or, when DoingPasswordChange is set, takes a new password in two steps
''' and stores its encoded form. Callers read DialogResult, PasswordStatus and EncodedPassword once
''' the form hides.
''' </summary>
Public Class frmPassword
    ''' <summary>
    ''' 1 while the first entry is awaited and 2 once the verify box is showing; a mismatch resets
    ''' it to 1.
    ''' </summary>
    Friend PasswordChangeStep As Integer = 1
    ''' <summary>
    ''' Filled by Encode on success; because half of Encode's output is random, this may differ from
    ''' the string saved in settings for the same password.
    ''' </summary>
    Friend EncodedPassword As String = ""
    ''' <summary>
    ''' Holds "Entered", "Not entered", "Verified" or "Cancelled"; cmdOk_Click uses "Entered" to
    ''' tell a wrong password from one rejected before comparison.
    ''' </summary>
    Friend PasswordStatus As String = ""
    Friend InternalDoingPasswordChange As Boolean

    ''' <summary>
    ''' Setting this also rewrites the prompt, so set it before showing the form.
    ''' </summary>
    Property DoingPasswordChange() As Boolean
        Get
            Return InternalDoingPasswordChange
        End Get
        Set(ByVal value As Boolean)
            InternalDoingPasswordChange = value
            If InternalDoingPasswordChange Then
                lblPasswordPrompt.Text = "Type new password then press enter."
            Else
                lblPasswordPrompt.Text = "Type password then press enter."
            End If
        End Set
    End Property

    ''' <summary>
    ''' Grows the form and pushes both buttons down by 115; must be paired with ResizeBack or the
    ''' layout drifts by 115 each round.
    ''' </summary>
    Private Sub ResizeForVerify()
        Me.Height = Me.Height + 115
        cmdCancel.Top = cmdCancel.Top + 115
        cmdOk.Top = cmdOk.Top + 115
    End Sub

    Private Sub ResizeBack()
        Me.Height = Me.Height - 115
        cmdCancel.Top = cmdCancel.Top - 115
        cmdOk.Top = cmdOk.Top - 115
    End Sub

    ''' <summary>
    ''' Turns a user close such as the title bar X into a Cancel click, so PasswordStatus and
    ''' DialogResult are set the same way as pressing Cancel.
    ''' </summary>
    Private Sub frmPassword_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
        ' An answer given by OK or Cancel stands (Mono raises this for their Hide).
        If Me.DialogResult <> DialogResult.None Then Exit Sub
        ' Parsed as (CloseReason = UserClosing) = True; other close reasons pass through
        ' untouched.
        If e.CloseReason = CloseReason.UserClosing = True Then
            e.Cancel = True
            cmdCancel.PerformClick()
        End If
    End Sub

    Private Sub frmPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        txtPassword.BackColor = GetLightLightColor()
        txtPasswordVerify.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("Key")
    End Sub

    ''' <summary>
    ''' Returns True only for non-blank text of letters, digits and spaces that equals the decoded
    ''' stored password; Option Compare Text makes that comparison ignore case. PasswordStatus
    ''' becomes "Entered" whenever a comparison was made, match or not.
    ''' </summary>
    Private Function CheckEnteredPassword() As Boolean
        CheckEnteredPassword = False
        If IsAlphaNumeric(txtPassword.Text) = True Then
            If txtPassword.Text <> "" Then
                CheckEnteredPassword = (txtPassword.Text = Decode(My.Settings.FeedIndexCode))
                PasswordStatus = "Entered"
            Else
                MsgBox("Password is blank. Please type in a password and click 'Ok' or click 'Cancel' to abort.", MsgBoxStyle.Information, "No password entered")
                PasswordStatus = "Not entered"
                txtPassword.Focus()
            End If
        Else
            MsgBox("Passwords can only contain letters numbers and spaces.", MsgBoxStyle.OkOnly, "Invalid password")
            PasswordStatus = "Not entered"
            txtPassword.Focus()
            txtPassword.SelectAll()
        End If
    End Function

    ''' <summary>
    ''' Enter and Escape go through the buttons so keyboard and mouse take the same path.
    ''' </summary>
    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOk.PerformClick()
        End If
        If e.KeyCode = Keys.Escape Then
            cmdCancel.PerformClick()
        End If
    End Sub

    Private Sub txtPasswordVerify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPasswordVerify.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOk.PerformClick()
        End If
        If e.KeyCode = Keys.Escape Then
            cmdCancel.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Returns True for an empty string because the loop never runs, so callers check blanks
    ''' themselves; every character is tested with no early exit.
    ''' </summary>
    Private Function IsAlphaNumeric(ByVal PassedText As String) As Boolean
        Dim NumericTest As Integer
        Dim CharCheck As Boolean
        Dim AlphaCharCheck As Boolean
        IsAlphaNumeric = True
        For P As Integer = 1 To Len(PassedText)
            ' Anything outside a-z, A-Z, 0-9 and space, including accented letters and
            ' underscores, sets CharCheck False.
            NumericTest = Asc(Mid(PassedText, P, 1))
            If NumericTest >= Asc("a") And NumericTest <= Asc("z") Then 'check lower case characters
                CharCheck = True
            Else
                If NumericTest <= Asc("Z") And NumericTest >= Asc("A") Then 'check upper case characters
                    CharCheck = True
                Else
                    If NumericTest = Asc(" ") Then
                        CharCheck = True
                    Else
                        If NumericTest >= Asc("0") And NumericTest <= Asc("9") Then 'check numbers
                            CharCheck = True
                        Else
                            CharCheck = False
                        End If
                    End If
                End If
            End If
            If CharCheck = False Then
                IsAlphaNumeric = False
            End If
        Next
    End Function

    Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        cmdOk.Enabled = Not (txtPassword.Text = "")
    End Sub

''' <summary>
''' Three paths: change step 1 validates and shows the verify box, change step 2 compares both boxes
''' and saves, and plain entry checks against the stored password.
''' </summary>
Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    If DoingPasswordChange Then
        If PasswordChangeStep = 1 Then
            If IsAlphaNumeric(txtPassword.Text) = True And (txtPassword.Text <> "") Then
                PasswordChangeStep = PasswordChangeStep + 1
                ResizeForVerify()
                txtPasswordVerify.Focus()
            Else
                MsgBox("Passwords cannot be blank and can only contain letters numbers and spaces.", MsgBoxStyle.OkOnly, "Invalid password")
                txtPassword.SelectAll()
                txtPassword.Focus()
            End If
        Else
            ' Under Option Compare Text this match ignores case.
            If txtPassword.Text = txtPasswordVerify.Text Then
                My.Settings.FeedIndexCode = Encode(txtPassword.Text)
                EncodedPassword = Encode(txtPassword.Text)
                MsgBox("Password successfully set.")
                PasswordStatus = "Entered"
                Me.DialogResult = DialogResult.OK
                Me.Hide()
            Else
                MsgBox("Initial password does not match re-typed password. Try reentering both.")
                ' Returning to step 1 also shrinks the form, so a later step 2 grows it again from
                ' the original size.
                PasswordChangeStep = 1
                txtPasswordVerify.Text = ""
                ResizeBack()
                txtPassword.SelectAll()
                txtPassword.Focus()
            End If
        End If
    Else
        If CheckEnteredPassword() = True Then
            PasswordStatus = "Verified"
            EncodedPassword = Encode(txtPassword.Text)
            Me.DialogResult = DialogResult.OK
            Me.Hide()
        Else
            ' No message here when CheckEnteredPassword already showed its own blank or
            ' bad-character message.
            If PasswordStatus = "Entered" Then
                MsgBox("Incorrect password. Check caps-lock and try again.", , "Password does not match")
            End If
            txtPassword.SelectAll()
            txtPassword.Focus()
        End If
    End If
End Sub

    ''' <summary>
    ''' Reverses Encode: the first half holds shifted characters and the second half one marker per
    ''' character recording how much was subtracted. Example: "a" encodes as "A" plus a marker in
    ''' 80..99; decoding adds 122 to 65 for 187, subtracts 90 ('Z') and gives 97, "a".
    ''' </summary>
    Function Decode(ByVal PassedPassword As String) As String
        Dim PasswardLetter As Integer
        Dim WestCode As Integer
        Dim DecodedPassword As String
        Dim SecondPassword As String
        Dim MajorVersion As String = "ZenvoNia Edition"
        Dim PWLenCount As Integer
        Dim CodedLetter As Integer
        ' Len/2 is a Double converted to Integer; Encode output always has even length, so the
        ' halves split exactly.
        SecondPassword = Strings.Right(PassedPassword, Len(PassedPassword) / 2)
        PassedPassword = Strings.Left(PassedPassword, Len(PassedPassword) / 2)
        MajorVersion = Replace(MajorVersion, " ", "_")
        DecodedPassword = ""
        PWLenCount = 1
        ' The key character advances with PWLenCount and wraps after all 16 characters of
        ' "ZenvoNia_Edition".
        For PWCount As Integer = 1 To Len(PassedPassword)
            WestCode = Asc(Mid(MajorVersion, PWLenCount, 1))
            PasswardLetter = Asc(Mid(PassedPassword, PWCount, 1))
            ' A marker of 80..99 means 122 was subtracted; 100..119 means 122 subtracted and 48
            ' added, net 74, undone below; 60..79 needs no change.
            If Asc(Mid(SecondPassword, PWCount, 1)) > 79 And Asc(Mid(SecondPassword, PWCount, 1)) < 100 Then
                PasswardLetter = PasswardLetter + (26 + 70 + 26)

            End If
            If Asc(Mid(SecondPassword, PWCount, 1)) > 99 And Asc(Mid(SecondPassword, PWCount, 1)) < 120 Then
                PasswardLetter = PasswardLetter + (26 + 48)
            End If
            CodedLetter = PasswardLetter - WestCode
            DecodedPassword = DecodedPassword & Chr(CodedLetter)
            PWLenCount = PWLenCount + 1
            If PWLenCount > Len(MajorVersion) Then
                PWLenCount = 1
            End If
        Next
        ' Underscores that Encode wrote for spaces come back as spaces.
        Decode = Replace(DecodedPassword, "_", " ")
    End Function

    ''' <summary>
    ''' Adds each password character to the matching key character; sums above 122 are wrapped, and
    ''' a random marker from a range chosen by the case records the adjustment so Decode can undo
    ''' it. Output is twice the input length.
    ''' </summary>
    Private Function Encode(ByVal PassedPassword As String) As String
        Dim CodedLetter As Integer
        Dim Last3Digit As String
        Dim WestCode As Integer
        Dim FirstPassword As String
        Dim MajorVersion As String = "ZenvoNia Edition"
        Dim PWLenCount As Integer

        ' Spaces become underscores before shifting; typed passwords cannot contain underscores,
        ' so Decode's reverse replacement is unambiguous.
        PassedPassword = Replace(PassedPassword, " ", "_")
        MajorVersion = Replace(MajorVersion, " ", "_")

        ' Seeds Rnd from the timer, so marker characters vary between calls while the first half
        ' stays the same for a given password.
        Randomize()

        FirstPassword = ""
        Last3Digit = ""
        PWLenCount = 1
        For PWCount As Integer = 1 To Len(PassedPassword)
            WestCode = Asc(Mid(PassedPassword, PWCount, 1)) + Asc(Mid(MajorVersion, PWLenCount, 1))
            If WestCode > 122 Then ' asc limit from 0 to 122
                ' Example with key 'Z' (90): 'Z' gives 180, wrapped to 58, at least 48, marker
                ' 80..99; 'A' gives 155, wrapped to 33, below 48, raised to 81, marker 100..119.
                WestCode = WestCode - 122
                ' Rnd returns values in [0,1), so Int(20 * Rnd() + 80) yields 80 to 99.
                CodedLetter = Int(20 * Rnd() + 80)
                If WestCode < 48 Then
                    WestCode = WestCode + 48
                    CodedLetter = Int(20 * Rnd() + 100)
                End If
            Else
                CodedLetter = Int(20 * Rnd() + 60)
            End If
            Last3Digit = Last3Digit & Chr(CodedLetter)
            FirstPassword = FirstPassword & Chr(WestCode)
            PWLenCount = PWLenCount + 1
            If PWLenCount > Len(MajorVersion) Then
                PWLenCount = 1
            End If
        Next
        Encode = FirstPassword & Last3Digit
    End Function

    ''' <summary>
    ''' Also reached through FormClosing and the Escape key.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        PasswordStatus = "Cancelled"
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
