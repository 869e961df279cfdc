Option Compare Text

Public NotInheritable Class frmAbout

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides every overlay box while the form closes, so if this same form instance is shown again
    ''' it opens on the plain About view rather than on a license or credits text.
    ''' </summary>
    Private Sub frmAbout_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtDemoLicense.Visible = False
        txtFullLicense.Visible = False
        txtBeta1License.Visible = False
        txtCredits.Visible = False
    End Sub

    Private Sub frmAbout_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        txtDemoLicense.Visible = False
        txtFullLicense.Visible = False
    End Sub

    ''' <summary>
    ''' Releasing a key over the form hides all four overlay boxes, giving a keyboard way back to
    ''' the main view whichever overlay is showing.
    ''' </summary>
    Private Sub frmAbout_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        txtDemoLicense.Visible = False
        txtFullLicense.Visible = False
        txtBeta1License.Visible = False
        txtCredits.Visible = False
    End Sub


    ''' <summary>
    ''' Runs as the form loads: it styles the form, fills the header labels, loads the overlay texts
    ''' and sets the edition labels from RegisteredState. The overlay boxes get their text here, so
    ''' the button handlers below only need to make a box visible.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception from building the font is swallowed, so the label keeps its current font
        ' and the rest of the load still runs.
        Try
            'need to use Try block, as font may not be installed on every computer
            LabelProductName.Font = New Font("Lucida Calligraphy", LabelProductName.Font.Size)
        Catch
        End Try

        ' Set the title of the form.
        Dim ApplicationTitle As String = AppTitle
        ' The title comes from AppTitle, so it replaces the designer caption "About PridaTia".
        Me.Text = String.Format("About {0}", ApplicationTitle)

        ' Initialize all of the text displayed on the About Box.
        LabelProductName.Text = ApplicationTitle
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version)

        ' The end year is read from the system date each time the form loads, so it follows the
        ' clock without editing, while the start year stays fixed.
        LabelCopyright.Text = "Copyright 2010 - " & Today.Year.ToString

        ' The form, panel and logo share the light colour, while the overlay boxes use the lighter
        ' shade, so a shown text panel stands apart from the background behind it.
        Me.BackColor = GetLightColor()
        txtDemoLicense.BackColor = GetLightLightColor()
        txtFullLicense.BackColor = GetLightLightColor()
        txtBeta1License.BackColor = GetLightLightColor()
        txtCredits.BackColor = GetLightLightColor()
        Panel1.BackColor = GetLightColor()
        LogoPictureBox.BackColor = GetLightColor()
        ' The window icon comes from GetIcon with the key Info.
        Me.Icon = GetIcon("Info")

        ' Demo license text, shown by the license button when RegisteredState is Demo; its last
        ' line tells the reader how to dismiss it, which the click and key handlers below carry
        ' out.
        txtDemoLicense.Text = "Demo version license:" & vbCrLf _
            & "You may freely distribute this demonstration version" & vbCrLf _
            & "of PridaTia as long as it is" & vbCrLf _
            & "complete and unaltered in any way," & vbCrLf _
            & "and it is distributed free of charge." & vbCrLf & vbCrLf _
            & "DISCLAIMER OF WARRANTIES" & vbCrLf _
            & "LIMITATION OF LIABILITY:" & vbCrLf _
            & "This software is provided AS IS without warranty of" & vbCrLf _
            & "ANY KIND expressed or implied. The entire risk from" & vbCrLf _
            & "the use, installation, or performance of this software" & vbCrLf _
            & "lies wholly with you. To the maximum extent permitted" & vbCrLf _
            & "by applicable law, Contoso Studio will not be held" & vbCrLf _
            & "responsible for any losses of any kind connected with" & vbCrLf _
            & "the use of this software. This includes but is not" & vbCrLf _
            & "limited to loss of data, loss of profits, business" & vbCrLf _
            & "interruption, or any other loss be it consequential," & vbCrLf _
            & "incidental, direct, or indirect." & vbCrLf & vbCrLf _
            & "RESTRICTIONS OF USE:" & vbCrLf _
            & "You may not alter, rent, lease, sublicense," & vbCrLf _
            & "dissassemble, decompile, or reverse engineer" & vbCrLf _
            & "this software in any way." & vbCrLf & vbCrLf _
            & "Click to continue"

        ' Full license text, shown by the license button instead of the demo text when
        ' RegisteredState is Registered.
        txtFullLicense.Text = "     This software is protected by copyright law." & vbCrLf _
            & "Any unauthorized copying or distribution of this" & vbCrLf _
            & "software or any portion of it is expressly forbidden." & vbCrLf & vbCrLf _
            & "Contoso Studio grants one site license to the" & vbCrLf _
            & "original purchaser of the PridaTia software." & vbCrLf _
            & "This means the church (or other organization) that" & vbCrLf _
            & "originally purchased PridaTia may install" & vbCrLf _
            & "PridaTia on multiple computers providing that it" & vbCrLf _
            & "is for their use only. This site license DOES cover" & vbCrLf _
            & "installing PridaTia on: both projection and" & vbCrLf _
            & "office computers, member's home computers, and" & vbCrLf _
            & "laptops. This site license DOES NOT cover: church" & vbCrLf _
            & "plants, offsite satellite ministries, or anything " & vbCrLf _
            & "else that would be considered a separate location." & vbCrLf _
            & "Any copying or installation of this software for" & vbCrLf _
            & "the purpose of distributing PridaTia to another" & vbCrLf _
            & "church or other organization is expressly" & vbCrLf _
            & "forbidden, and constitutes a violation of this" & vbCrLf _
            & "license agreement. The PridaTia software cannot" & vbCrLf _
            & "be loaned to another church or individual not a " & vbCrLf _
            & "member of the purchasing church." & vbCrLf & vbCrLf _
            & "DISCLAIMER OF WARRANTIES AND" & vbCrLf _
            & "LIMITATION OF LIABILITY:" & vbCrLf _
            & "This software is provided AS IS without warranty of" & vbCrLf _
            & "ANY KIND expressed or implied. The entire risk from" & vbCrLf _
            & "the use, installation, or performance of this software" & vbCrLf _
            & "lies wholly with you. To the maximum extent permitted" & vbCrLf _
            & "by applicable law, Contoso Studio will not be held" & vbCrLf _
            & "responsible for any losses of any kind connected with the" & vbCrLf _
            & "use of this software. This includes but is not limited to" & vbCrLf _
            & "loss of data, loss of profits, business interruption, or" & vbCrLf _
            & "any other loss be it consequential, incidental, direct," & vbCrLf _
            & "or indirect." & vbCrLf & vbCrLf _
            & "RESTRICTIONS OF USE:" & vbCrLf _
            & "You may not alter, rent, lease, sublicense, dissassemble," & vbCrLf _
            & "decompile, or reverse engineer this software in any way." & vbCrLf & vbCrLf _
            & "Click to continue"

        ' Beta license text; like the other overlays, a keypress or mouse click in this box hides
        ' it.
        txtBeta1License.Text = "License Agreement for ZenvoNia + Lite Edition Beta" & vbCrLf _
            & "Copyright 2012 Contoso Studio" & vbCrLf & vbCrLf _
            & "This software is protected by copyright law. Any" & vbCrLf _
            & "unauthorized copying or distribution of this software or" & vbCrLf _
            & "any portion of it is expressly forbidden and may result" & vbCrLf _
            & "in severe criminal prosecution. Contoso Studio grants" & vbCrLf _
            & "you the right to install and use the ZenvoNia" & vbCrLf _
            & "Edition Beta on any of your computers for evaluation and" & vbCrLf _
            & "testing purposes until September 1 2011. Any coping or" & vbCrLf _
            & "installation of this software for the purpose of" & vbCrLf _
            & "distributing ZenvoNia+Lite Edition Beta to another" & vbCrLf _
            & "church, individual, or other organization is expressly" & vbCrLf _
            & "forbidden and constitutes a violation of this license" & vbCrLf _
            & "agreement. The ZenvoNia+Lite Edition Beta software" & vbCrLf _
            & "cannot be loaned to another church or individual." & vbCrLf & vbCrLf _
            & "DISCLAIMER OF WARRANTIES/LIMITATION OF LIABILITY:" & vbCrLf _
            & "This software is provided AS IS without warranty of" & vbCrLf _
            & "ANY KIND expressed or implied. The entire risk from" & vbCrLf _
            & "the use, installation, or performance of this software" & vbCrLf _
            & "lies wholly with you. To the maximum extent permitted" & vbCrLf _
            & "by applicable law, Contoso Studio will not be held" & vbCrLf _
            & "responsible for any losses of any kind connected with the" & vbCrLf _
            & "use of this software. This includes but is not limited to" & vbCrLf _
            & "loss of data, loss of profits, business interruption, or" & vbCrLf _
            & "any other loss be it consequential, incidental, direct," & vbCrLf _
            & "or indirect." & vbCrLf & vbCrLf _
            & "RESTRICTIONS OF USE:" & vbCrLf _
            & "You may not alter, rent, lease, sublicense, dissassemble," & vbCrLf _
            & "decompile, or reverse engineer this software in any way." & vbCrLf _
            & "You may not defeat the usage time limit incorporated into" & vbCrLf _
            & "this beta version or use this software after" & vbCrLf _
            & "September 1 2011." & vbCrLf & vbCrLf _
            & "Click to continue."

        ' Credits text, revealed by the credits button and hidden again by a click or keypress in
        ' the box.
        txtCredits.Text = "Credits:" & vbCrLf & vbCrLf _
            & "1- The Lord, for:" & vbCrLf _
            & """In Him we live and move, and have our being""" & vbCrLf & vbCrLf _
            & "2- My wife, Jane for:" & vbCrLf _
            & "Her support, and also for many of the photos" & vbCrLf _
            & "used in the included projector templates." & vbCrLf & vbCrLf _
            & "3- To the following companies for allowing us to use" & vbCrLf _
            & "some of their background graphics:" & vbCrLf & vbCrLf _
            & "www.churchmotiongraphics.com" & vbCrLf _
            & "www.motionloops.com" & vbCrLf _
            & "www.footagefirm.com" & vbCrLf _
            & "www.worshipbackgroundsforfree.com" & vbCrLf _
            & "www.worshipfilms.com" & vbCrLf _
            & "www.christiancollages.com" & vbCrLf _
            & "www.worshipvideoloops.com" & vbCrLf & vbCrLf _
            & "4- Pastor John Doe for:" & vbCrLf _
            & "The original idea and a great deal of encouragement." & vbCrLf & vbCrLf _
            & "Click to continue"



        ' For Demo the remaining-days line is shown, so a RegisteredDaysLeft of 12 gives "Days
        ' remaining: 12"; for Registered that line is hidden. Any other state matches neither
        ' case, so both labels keep their designer values.
        Select Case RegisteredState
            Case "Demo"
                lblDemoOrFull.Text = "Time limited demo"
                lblTimeRemaining.Text = "Days remaining: " & RegisteredDaysLeft
                lblTimeRemaining.Visible = True
            Case "Registered"
                lblDemoOrFull.Text = "Full version"
                lblTimeRemaining.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Reveals only the license that matches the current edition; for a state other than Registered
    ''' or Demo no box is shown and the click has no visible effect.
    ''' </summary>
    Private Sub cmdLicenseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLicenseInfo.Click
        Select Case RegisteredState
            Case "Registered"
                txtFullLicense.Visible = True
                ' Focus sends keystrokes to the shown box so its own KeyPress handler can dismiss
                ' it, and zeroing SelectionLength leaves no text highlighted once the box has
                ' focus.
                txtFullLicense.Focus()
                txtFullLicense.SelectionLength = 0
            Case "Demo"
                txtDemoLicense.Visible = True
                txtDemoLicense.Focus()
                txtDemoLicense.SelectionLength = 0
        End Select
    End Sub

    ''' <summary>
    ''' Each overlay box hides itself on a keypress or a click and returns the view to the About
    ''' box; the full license box also hides on KeyUp, and the credits box uses Click rather than
    ''' MouseClick.
    ''' </summary>
    Private Sub txtDemoLicense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDemoLicense.KeyPress
        txtDemoLicense.Visible = False
    End Sub
    Private Sub txtDemoLicense_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDemoLicense.MouseClick
        txtDemoLicense.Visible = False
    End Sub

    Private Sub txtFullLicense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFullLicense.KeyPress
        txtFullLicense.Visible = False
    End Sub
    Private Sub txtFullLicense_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFullLicense.KeyUp
        txtFullLicense.Visible = False
    End Sub
    Private Sub txtFullLicense_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtFullLicense.MouseClick
        txtFullLicense.Visible = False
    End Sub

    Private Sub txtBeta1License_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBeta1License.KeyPress
        txtBeta1License.Visible = False
    End Sub
    Private Sub txtBeta1License_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtBeta1License.MouseClick
        txtBeta1License.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the credits the same way the license button shows a license: made visible, given
    ''' focus, with nothing selected, so a click or keypress in it hides it again.
    ''' </summary>
    Private Sub cmdCredits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCredits.Click
        txtCredits.Visible = True
        txtCredits.Focus()
        txtCredits.SelectionLength = 0
    End Sub
    Private Sub txtCredits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCredits.Click
        txtCredits.Visible = False
    End Sub
    Private Sub txtCredits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredits.KeyPress
        txtCredits.Visible = False
    End Sub

    Private Sub cmdBibleCopyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleCopyright.Click
        Dim p As New ProcessStartInfo(AppPath() & "\Help\BibleCopyrights\BibleCopyrights.htm")
        System.Diagnostics.Process.Start(p)
    End Sub
End Class
