' Stand-in for the Redemption library and the Outlook address book behind it: AddressBook asks for
' the recipients with an InputBox, separated by ";", each "Display Name <address>" or a bare address.
Namespace Redemption

    <System.Runtime.InteropServices.ProgId("SSOutlook.SSMAPIUtils")>
    Public Class MAPIUtils

        ''' <summary>
        ''' The recipients in the typed order, or Nothing when the person cancels or types nothing.
        ''' </summary>
        Public Function AddressBook(Optional ByVal Recipients As Object = Nothing, Optional ByVal Title As String = "", Optional ByVal OneAddress As Boolean = False, Optional ByVal ForceResolution As Boolean = False, Optional ByVal RecipLists As Integer = 1, Optional ByVal ToLabel As String = "") As SafeRecipients

            Dim typed As String = InputBox(ToLabel, Title)
            Dim picked As New SafeRecipients

            If typed.Trim() = "" Then Return Nothing
            For Each part As String In typed.Split(";"c)
                Dim entry As String = part.Trim()
                If entry = "" Then Continue For
                Dim nameEnd As Integer = entry.LastIndexOf("<")
                Dim recipient As New SafeRecipient
                If nameEnd >= 0 And entry.EndsWith(">") Then
                    recipient.Name = entry.Substring(0, nameEnd).Trim()
                    recipient.Address = entry.Substring(nameEnd + 1, entry.Length - nameEnd - 2).Trim()
                Else
                    recipient.Address = entry
                End If
                picked.Items.Add(recipient)
            Next
            Return picked

        End Function

        ''' <summary>
        ''' The address book holds nothing that needs releasing.
        ''' </summary>
        Public Sub Cleanup()
        End Sub

    End Class

    Public Class SafeRecipients

        Friend ReadOnly Items As New List(Of SafeRecipient)

        Public ReadOnly Property Count() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' 1-based, as the address book numbers its recipients.
        ''' </summary>
        Public Function Item(ByVal index As Integer) As SafeRecipient
            Return Items(index - 1)
        End Function

    End Class

    Public Class SafeRecipient
        Public Property Name As String = ""
        Public Property Address As String = ""
    End Class

End Namespace
