''' <summary>
''' Sends one email built from properties set beforehand, either through CDO with an SMTP
''' configuration or by driving the local Outlook client, chosen by Outlook_Mail. Callers set
''' Subject, Body, SendTo, CC, From, Priority and either Attachment or rows in s_Attachments, then
''' call MailMessage, which reads those fields and sends at once. Server name, credentials and
''' delivery mode come from DAL.Globals, so they must be loaded before sending.
''' </summary>
Public Class SendMail

    Dim f_Subject As String
    Dim f_Body As String
    Dim f_Attachment As String
    ''' <summary>
    ''' Columns are not defined here; callers must add at least five, with column 0 holding a file
    ''' path and column 4 a Boolean flag that selects the row for attaching.
    ''' </summary>
    Public s_Attachments As New DataTable("Attachments")
    Dim f_SendTo As String
    Dim f_From As String
    ''' <summary>
    ''' Left unset it is MailPriority.Normal, the enum's zero value, which gives normal importance.
    ''' </summary>
    Dim f_Priority As System.Net.Mail.MailPriority
    Dim f_CC As String
    Public Outlook_Mail As Boolean

    Public Property Subject() As String
        Get
            Return f_Subject
        End Get
        Set(ByVal Value As String)
            f_Subject = Value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return f_Body
        End Get
        Set(ByVal Value As String)
            f_Body = Value
        End Set
    End Property

    Public Property Attachment() As String
        Get
            Return f_Attachment
        End Get
        Set(ByVal Value As String)
            f_Attachment = Value
        End Set
    End Property

    Public Property SendTo() As String
        Get
            Return f_SendTo
        End Get
        Set(ByVal Value As String)
            f_SendTo = Value
        End Set
    End Property

    Public Property From() As String
        Get
            Return f_From
        End Get
        Set(ByVal Value As String)
            f_From = Value
        End Set
    End Property

    Public Property Priority() As System.Net.Mail.MailPriority
        Get
            Return f_Priority
        End Get
        Set(ByVal Value As System.Net.Mail.MailPriority)
            f_Priority = Value
        End Set
    End Property
    Public Property CC() As String
        Get
            Return f_CC
        End Get
        Set(ByVal Value As String)
            f_CC = Value
        End Set
    End Property

    Public Sub MailMessage()

        If Outlook_Mail = False Then
            Dim objConfig As New CDO.Configuration
            Dim objFields As ADODB.Fields
            objFields = objConfig.Fields

            objFields.Item("http://schemas.microsoft.com/cdo/configuration/smtpserver").Value = DAL.Globals.Email_Server

            ' The flag picks CDO's delivery mode: sending over the network to Email_Server when
            ' True, or dropping the message into the local SMTP pickup folder otherwise.
            If DAL.Globals.Email_ServerOS_Linux Then
                objFields.Item("http://schemas.microsoft.com/cdo/configuration/sendusing").Value = CDO.CdoSendUsing.cdoSendUsingPort
            Else
                objFields.Item("http://schemas.microsoft.com/cdo/configuration/sendusing").Value = CDO.CdoSendUsing.cdoSendUsingPickup
            End If
            ' Value 1 selects basic authentication with the global user name and password.
            objFields.Item("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate").Value = 1
            objFields.Item("http://schemas.microsoft.com/cdo/configuration/sendusername").Value = DAL.Globals.Email_UserName
            objFields.Item("http://schemas.microsoft.com/cdo/configuration/sendpassword").Value = DAL.Globals.Email_Passwd
            ' The configuration fields take effect only after Update commits them.
            objFields.Update()

            Dim objMessage As New CDO.Message
            objMessage.Configuration = objConfig

            ' Any row in the table makes the single Attachment property ignored, even if no row is
            ' flagged; only with an empty table is a non-empty Attachment path used.
            If s_Attachments.Rows.Count > 0 Then
                Dim iCount As Integer
                For iCount = 0 To s_Attachments.Rows.Count - 1
                    If s_Attachments.Rows(iCount).Item(4) = True Then
                        objMessage.AddAttachment(CStr(s_Attachments.Rows(iCount).Item(0)))
                    End If
                Next
            Else
                If f_Attachment <> "" Then
                    objMessage.AddAttachment(f_Attachment)
                End If
            End If

            objMessage.From = f_From
            objMessage.To = f_SendTo
            objMessage.Subject = f_Subject
            objMessage.TextBody = f_Body
            objMessage.CC = f_CC
            ' Maps the .NET priority onto CDO importance; for example Low yields cdoLow, and
            ' anything other than High or Low, including Normal, yields cdoNormal.
            Select Case f_Priority
                Case System.Net.Mail.MailPriority.High
                    objMessage.Fields.Item("urn:schemas:httpmail:importance").Value = CDO.CdoImportanceValues.cdoHigh
                Case System.Net.Mail.MailPriority.Low
                    objMessage.Fields.Item("urn:schemas:httpmail:importance").Value = CDO.CdoImportanceValues.cdoLow
                Case Else
                    objMessage.Fields.Item("urn:schemas:httpmail:importance").Value = CDO.CdoImportanceValues.cdoNormal
            End Select
            ' Message fields must be committed before Send for the importance setting to apply.
            objMessage.Fields.Update()
            objMessage.Send()
        Else
            Dim objOutlook As New Microsoft.Office.Interop.Outlook.Application
            Dim objNameSpace As Microsoft.Office.Interop.Outlook.NameSpace
            objNameSpace = objOutlook.GetNamespace("MAPI")
            ' Logs on with that profile name, allowing a profile dialog and a new session.
            objNameSpace.Logon("MS Exchange Settings", "", True, True)

            Dim objMyMail As Microsoft.Office.Interop.Outlook.MailItem
            objMyMail = objOutlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)

            ' Same rule as the CDO branch: flagged rows take precedence over the single Attachment
            ' property.
            If s_Attachments.Rows.Count > 0 Then
                Dim iCount As Integer
                For iCount = 0 To s_Attachments.Rows.Count - 1
                    If s_Attachments.Rows(iCount).Item(4) = True Then
                        objMyMail.Attachments.Add(s_Attachments.Rows(iCount).Item(0), , ,)
                    End If
                Next
            Else
                If f_Attachment <> "" Then
                    objMyMail.Attachments.Add(f_Attachment, , ,)
                End If
            End If

            ' No sender is set here; Outlook sends from the logged-on profile, so From is not used
            ' in this branch.
            objMyMail.To = f_SendTo
            objMyMail.Subject = f_Subject
            objMyMail.Body = f_Body
            objMyMail.CC = f_CC
            Select Case f_Priority
                Case System.Net.Mail.MailPriority.High
                    objMyMail.Importance = Microsoft.Office.Interop.Outlook.OlImportance.olImportanceHigh
                Case System.Net.Mail.MailPriority.Low
                    objMyMail.Importance = Microsoft.Office.Interop.Outlook.OlImportance.olImportanceLow
                Case Else
                    objMyMail.Importance = Microsoft.Office.Interop.Outlook.OlImportance.olImportanceNormal
            End Select
            objMyMail.Send()
        End If

    End Sub

End Class
