' Shows the result of the e-mail and SMS notifications sent after a citizen-service action, and
' then closes itself after a short countdown. The caller first passes the scenario name, message
' body and addresses through Init_Data, and the form's Load event then runs Initialization.
' Initialization picks the branch for that scenario and reads on/off switches from the
' default-values table through Load_Data. Each enabled send goes through S_Mail or S_SMS, and its
' outcome is written into a status label beside it. Every branch ends by starting Timer1, which
' counts ticks in tm and closes the form unless Label4 is clicked first.
Imports CitizenServ.DAL
Imports CitizenServ.BLL
Imports CitizenServ.Objects

Public Class frm_Stats_Mail_SMS

    ''' <summary>
    ''' Scenario key read by Initialization's Select Case; a value matching no Case sends nothing,
    ''' but the countdown still starts.
    ''' </summary>
    Private Tipos As String = ""
    Private MailBody As String = ""
    ''' <summary>
    ''' UserMail and RespMail are the recipients used by S_Mail; an empty one makes S_Mail throw its
    ''' "no address" message, which then appears in the red status label.
    ''' </summary>
    Private UserMail As String = ""
    Private UserSMS As String = ""
    Private RespMail As String = ""
    ''' <summary>
    ''' Number of Timer1 ticks so far; starts at 0 and is never reset, so the countdown runs once
    ''' per form instance.
    ''' </summary>
    Private tm As Integer

    ''' <summary>
    ''' Must be called before the form is shown, because the Load handler reads these fields at once
    ''' to decide what to send.
    ''' </summary>
    Public Sub Init_Data(ByVal pTipos As String, ByVal pMailBody As String, ByVal pUserMail As String, ByVal pUserSMS As String, ByVal pRespMail As String)
        Tipos = pTipos
        MailBody = pMailBody
        UserMail = pUserMail
        UserSMS = pUserSMS
        RespMail = pRespMail
    End Sub

    Private Sub frm_Stats_Mail_SMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialization()
    End Sub

    ''' <summary>
    ''' Each scenario looks up its own default-value keys, such as Get_MailUser, Compl_SMSUser or
    ''' Mail_ChangeResp, and sends only where the value converts to True. It also hides rows that do
    ''' not apply and shrinks the form when the SMS group is hidden.
    ''' </summary>
    Sub Initialization()

        Select Case Tipos

            Case "Get" '*** Λήψη Αίτησης

                Try

                    ' A height of 224 leaves room for the SMS group box; the branches below cut it
                    ' to 164 when that group is hidden.
                    Me.Size = New Size(477, 224)

                    ' Exactly one row counts as configured; zero or several rows are treated as
                    ' "not set" and shown as a message instead of being sent.
                    Dim ColDefVal As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Get_MailUser", "", -1)
                    If ColDefVal.Count = 1 Then
                        ' If DefValue cannot be converted by CBool, the outer Catch shows a MsgBox
                        ' and the later SMS and responsible-person steps are skipped.
                        If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Χρήστη
                            lbl_Mail_User.Visible = True
                            Label1.Visible = True
                            Label1.Text = ""
                            Try
                                ' A send failure is caught here and only shown in red in Label1,
                                ' so the SMS and responsible-person steps still run.
                                S_Mail("User", Dimos & " - Εξυπηρέτηση Πολίτη", MailBody)
                                Label1.ForeColor = Color.Black
                                Label1.Text = "OK"
                            Catch ex As Exception
                                Label1.ForeColor = Color.Red
                                Label1.Text = ex.Message
                            End Try
                        Else
                            lbl_Mail_User.Visible = False
                            Label1.Visible = False
                        End If
                    Else
                        lbl_Mail_User.Visible = True
                        Label1.Visible = True
                        Label1.Text = "Δεν έχει οριστεί τιμή σε Προεπιλεγμένες Τιμές."
                    End If

                    ' When SMS is switched off or not configured, the SMS group is hidden and the
                    ' form shrinks to the short layout. No message is shown, unlike the mail rows.
                    ColDefVal = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Get_SMSUser", "", -1)
                    If ColDefVal.Count = 1 Then
                        If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Χρήστη
                            Label5.Text = ""

                            Try
                                S_SMS()
                                Label5.ForeColor = Color.Black
                                Label5.Text = "OK"

                            Catch ex As Exception
                                Label5.ForeColor = Color.Red
                                Label5.Text = ex.Message
                            End Try

                        Else
                            UiGroupBox2.Visible = False
                            Me.Size = New Size(477, 164)
                        End If
                    Else
                        UiGroupBox2.Visible = False
                        Me.Size = New Size(477, 164)
                    End If

                    ' The responsible-person mail reuses the same subject and body as the citizen
                    ' mail, only sent to RespMail.
                    ColDefVal = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Get_MailResp", "", -1)
                    If ColDefVal.Count = 1 Then
                        If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Υπεύθυνο
                            lbl_Mail_Resp.Visible = True
                            Label2.Visible = True
                            Label2.Text = ""
                            Try
                                S_Mail("Resp", Dimos & " - Εξυπηρέτηση Πολίτη", MailBody)
                                Label2.ForeColor = Color.Black
                                Label2.Text = "OK"
                            Catch ex As Exception
                                Label2.ForeColor = Color.Red
                                Label2.Text = ex.Message
                            End Try
                        Else
                            lbl_Mail_Resp.Visible = False
                            Label2.Visible = False
                        End If
                    Else
                        lbl_Mail_Resp.Visible = True
                        Label2.Visible = True
                        Label2.Text = "Δεν έχει οριστεί τιμή σε Προεπιλεγμένες Τιμές."
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            ' In this scenario the responsible-person row is hidden from the start, so only the
            ' citizen mail and the SMS are reported.
            Case "Compl" '*** Αλλαγή State σε Αποδεκτή/Ολοκληρωμένη

                Try
                    Me.Size = New Size(477, 224)
                    Label2.Visible = False
                    lbl_Mail_Resp.Visible = False

                    Dim ColDefVal As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Compl_MailUser", "", -1)
                    If ColDefVal.Count = 1 Then
                        If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Χρήστη
                            lbl_Mail_User.Visible = True
                            Label1.Visible = True
                            Label1.Text = ""
                            Try
                                S_Mail("User", Dimos & " - Εξυπηρέτηση Πολίτη", MailBody)
                                Label1.ForeColor = Color.Black
                                Label1.Text = "OK"
                            Catch ex As Exception
                                Label1.ForeColor = Color.Red
                                Label1.Text = ex.Message
                            End Try
                        Else
                            lbl_Mail_User.Visible = False
                            Label1.Visible = False
                        End If
                    Else
                        lbl_Mail_User.Visible = True
                        Label1.Visible = True
                        Label1.Text = "Δεν έχει οριστεί τιμή σε Προεπιλεγμένες Τιμές."
                    End If

                    ColDefVal = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Compl_SMSUser", "", -1)
                    If ColDefVal.Count = 1 Then
                        If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Χρήστη
                            Label5.Text = ""

                            Try
                                S_SMS()
                                Label5.ForeColor = Color.Black
                                Label5.Text = "OK"

                            Catch ex As Exception
                                Label5.ForeColor = Color.Red
                                Label5.Text = ex.Message
                            End Try

                        Else
                            UiGroupBox2.Visible = False
                            Me.Size = New Size(477, 164)
                        End If
                    Else
                        UiGroupBox2.Visible = False
                        Me.Size = New Size(477, 164)
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try


            ' This scenario starts with the short layout and hides the SMS and responsible-person
            ' rows. If the citizen mail is off or not configured, the form closes immediately
            ' instead of showing an empty result.
            Case "Decline"

                Try
                    UiGroupBox2.Visible = False
                    Me.Size = New Size(477, 164)
                    Label2.Visible = False
                    lbl_Mail_Resp.Visible = False

                    Dim ColDefVal As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Decline_MailUser", "", -1)
                    If ColDefVal.Count = 1 Then
                        If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Χρήστη
                            lbl_Mail_User.Visible = True
                            Label1.Text = ""
                            Try
                                S_Mail("User", Dimos & " - Εξυπηρέτηση Πολίτη", MailBody)
                                Label1.ForeColor = Color.Black
                                Label1.Text = "OK"

                            Catch ex As Exception
                                Label1.ForeColor = Color.Red
                                Label1.Text = ex.Message
                            End Try
                        Else
                            Me.Close()
                        End If
                    Else
                        Me.Close()
                    End If

                Catch ex As Exception

                End Try

            ' Only the responsible person is notified here, with a subject that carries an extra
            ' suffix. Unlike the other scenarios, there is no outer Try, so a CBool failure is not
            ' caught inside this method.
            Case "ChangeResp"

                UiGroupBox2.Visible = False
                lbl_Mail_User.Visible = False
                Label1.Visible = False
                Me.Size = New Size(477, 164)

                Dim ColDefVal As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Mail_ChangeResp", "", -1)
                If ColDefVal.Count = 1 Then
                    If CBool(ColDefVal(0).DefValue) = True Then  'Αποστολή σε Υπεύθυνο
                        lbl_Mail_Resp.Visible = True
                        Label2.Visible = True
                        Label2.Text = ""
                        Try
                            S_Mail("Resp", Dimos & " - Εξυπηρέτηση Πολίτη - Ορίστηκε Νέος Υπεύθυνος", MailBody)
                            Label2.ForeColor = Color.Black
                            Label2.Text = "OK"
                        Catch ex As Exception
                            Label2.ForeColor = Color.Red
                            Label2.Text = ex.Message
                        End Try
                    Else
                        ' Closes during Load when the switch is off, in the same way as the
                        ' Decline scenario.
                        Me.Close()
                    End If

                Else
                    lbl_Mail_Resp.Visible = True
                    Label2.Visible = True
                    Label2.Text = "Δεν έχει οριστεί τιμή σε Προεπιλεγμένες Τιμές."
                End If

            ' Sends the citizen mail unconditionally, with no default-value switch check.
            Case "RegisterMember"

                UiGroupBox2.Visible = False
                Me.Size = New Size(477, 164)
                Label2.Visible = False
                lbl_Mail_Resp.Visible = False

                Try
                    S_Mail("User", Dimos & " - Εξυπηρέτηση Πολίτη", MailBody)
                    Label1.ForeColor = Color.Black
                    Label1.Text = "OK"

                Catch ex As Exception
                    Label1.ForeColor = Color.Red
                    Label1.Text = ex.Message
                End Try

        End Select

        '*** Ενεργοποιώ το Timer για να κλείσει αυτόματα
        Label3.Visible = True
        ' Reached after every scenario, including those that called Me.Close, so the countdown
        ' always starts.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' pWhere selects the recipient: "User" sends to UserMail and "Resp" sends to RespMail. Any
    ''' other value sends nothing and throws nothing. Errors are re-raised so the caller can write
    ''' them into its status label.
    ''' </summary>
    Private Sub S_Mail(ByVal pWhere As String, ByVal pSubject As String, ByVal pBody As String)

        Dim Mail As New SendMail

        Select Case pWhere

            Case "User"
                Try

                    If UserMail = "" Then Throw New Exception("Δεν υπάρχει διεύθυνση Email.")

                    ' If any of the three global SMTP settings is blank, the mail goes through the
                    ' Outlook path instead of direct SMTP.
                    If Globals.Email_Passwd = "" Or Globals.Email_Server = "" Or Globals.Email_UserName = "" Then
                        Mail.Outlook_Mail = True
                    Else
                        Mail.Outlook_Mail = False
                    End If

                    ' The sender address comes from the MailDimou default value when exactly one
                    ' row exists; otherwise a fixed fallback address is used.
                    Dim ColDefVal As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "MailDimou", "", -1)
                    If ColDefVal.Count = 1 Then
                        Mail.From = ColDefVal(0).DefValue
                    Else
                        Mail.From = "info@municipality.example"
                    End If

                    Mail.SendTo = UserMail
                    Mail.Subject = pSubject
                    Mail.Body = pBody
                    Mail.MailMessage()

                Catch ex As Exception
                    ' Re-raises with only the message text, which is all the callers display; the
                    ' original exception type and stack are not kept.
                    Throw New Exception(ex.Message)
                End Try

            Case "Resp"
                Try
                    If RespMail = "" Then Throw New Exception("Δεν υπάρχει διεύθυνση Email.")

                    If Globals.Email_Passwd = "" Or Globals.Email_Server = "" Or Globals.Email_UserName = "" Then
                        Mail.Outlook_Mail = True
                    Else
                        Mail.Outlook_Mail = False
                    End If

                    Dim ColDefVal As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "MailDimou", "", -1)
                    If ColDefVal.Count = 1 Then
                        Mail.From = ColDefVal(0).DefValue
                    Else
                        Mail.From = "info@municipality.example"
                    End If

                    Mail.SendTo = RespMail
                    Mail.Subject = pSubject
                    Mail.Body = pBody
                    Mail.MailMessage()

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try

        End Select

    End Sub

    ''' <summary>
    ''' Initialization writes "OK" to Label5 whenever this returns without throwing.
    ''' </summary>
    Private Sub S_SMS()
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each tick shows 4 - tm: tick 1 shows 3, tick 2 shows 2, and tick 3 shows 1 with the singular
    ''' wording. Tick 4 stops the timer and closes the form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        tm += 1
        Label3.Text = "Αυτόματο κλείσιμο σε " & 4 - tm & IIf(tm = 3, " δευτερόλεπτο...", " δευτερόλεπτα...")
        If tm = 4 Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clicking Label4 stops the countdown, so the form stays open until the user closes it.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Timer1.Enabled = False
    End Sub

End Class
