Imports Licensing
Public Class Start
    Public PID As String = "PURLIN"            'set the product_ID for  the program to check against to validate key
    Public PVer = "4.1" 'set the product version to check keys for product version
    Private Sub Register_Click(sender As Object, e As EventArgs) Handles Register.Click
        ' On invalid details the function already shows a message, so just leave.
        If Get_Name_Phone_City.Length = 0 Then                                                                     'if user has not added name, phone city then exit
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If License.CheckInternet(False) = True Then
            If License.CheckLicenseServer(False) = True Then                                                        'check if we can acess  through internet to the server where we have uploaded our key file
                Dim KEY As String = Me.TextBox1.Text
                ' From here License names this instance; the checks above are calls on the class
                ' itself.
                Dim License = New Licensing.License
                If Not License.RegisterKey(KEY, PID, PVer, Get_Name_Phone_City) Then                 'Register your key, check if the key given or if valid registration details entered.
                    MsgBox(String.Format("Error Registering {0}", License.Key))
                ElseIf License.IsExpired = True Then                                                                'check if the key supplied is expired
                    MsgBox(String.Format("The license KEY {0} has expired!", License.Key))

                Else
                    ' Int32 assignment rounds half to even, so the value stays in 7 to 15; day 10
                    ' gives 2.5, rounds to 2, giving 9.
                    Dim days As Int32 = (Date.Today.Day / 4) + 7                                                        'make the changing key depend on the date
                    WindCalculations.DateK = days                                                                       'save the key generating number
                    If Not License.SaveLicense() Then                                               'save the license
                        MsgBox("Error Saving License File")
                    End If
                    Common.RegKey = License.Key
                    PurlinDesignForm.Show()
                End If
            Else
                MsgBox("Error Connecting License Server")
            End If
        Else
            MsgBox("Make sure you are connected to Internet")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Contact_Click(sender As Object, e As EventArgs) Handles Contact.Click                                   'contact details
        MsgBox("Contact us at 555 010 0100 or contact@example.com")
    End Sub

    Private Sub Trial_Click(sender As Object, e As EventArgs) Handles Trial.Click                                       'allow trial for once for 30 days
        Me.Cursor = Cursors.WaitCursor
        If License.CheckInternet(False) = True Then
            If Get_Name_Phone_City.Length <> 0 Then                                                                    'only go on if user has added name, phone city
                Dim Rt = New Licensing.RegisterTrial
                TextBox1.Text = Rt.GenerateTrialKey(PID, 30, Get_Name_Phone_City, False, 7)                             'generateTrial key

                ' The trial service returns this exact text instead of a key; the match is
                ' case-sensitive.
                If TextBox1.Text = "Already Trial Used" Then
                    MsgBox("Trial version is allowed only once. Click 'Contact Us' to get contact details in order to get a valid key")
                    Contact.PerformClick()
                Else
                    ' Reruns Register_Click with the generated key in TextBox1, so details and
                    ' connectivity are checked again.
                    Register.PerformClick()
                End If
            End If

        Else
            MsgBox("Make Sure you are connected to internet")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Start_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The main window opens as soon as this form appears, before any key is checked.
        PurlinDesignForm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Start_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Function Get_Name_Phone_City() As String
        ' Twelve is the full mask length with its two spaces, as in 123 456 7890. Name needs at
        ' least 6 characters and city at least 4.
        If NameTB.TextLength > 5 And PhoneTB.TextLength = 12 And CityTB.TextLength > 3 Then                            'all entry must be valid
            ' Fields are joined with "_", so an underscore typed into a field makes the parts
            ' ambiguous.
            Return (NameTB.Text & "_" & PhoneTB.Text & "_" & CityTB.Text)                                               ' string to be returned
        Else
            MsgBox("Enter valid User Details")
            Return ""
        End If

    End Function

End Class
