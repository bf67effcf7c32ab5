' Stand-in for Microsoft.WindowsMobile.PocketOutlook, the device's Outlook store, which this machine
' does not have. The stand-in's store holds no appointments.
Namespace Global.Microsoft.WindowsMobile.PocketOutlook

    Public Class OutlookSession
        Public ReadOnly Property Appointments As New AppointmentFolder
    End Class

    Public Class AppointmentFolder
        Public ReadOnly Property Items As New AppointmentCollection
    End Class

    Public Class AppointmentCollection
        Inherits List(Of Object)

        ''' <summary>
        ''' Restrict ignores its filter and always returns an empty collection, unlike Pocket
        ''' Outlook, which returns the items matching the filter.
        ''' </summary>
        Public Function Restrict(ByVal filter As String) As AppointmentCollection
            Return New AppointmentCollection
        End Function
    End Class

    Public Class Contact
        Public ItemId As Integer
        Public FileAs As String = String.Empty
        Public Picture As Bitmap
        Public MobileTelephoneNumber As String = String.Empty
        Public HomeTelephoneNumber As String = String.Empty
        Public Home2TelephoneNumber As String = String.Empty
        Public BusinessTelephoneNumber As String = String.Empty
        Public Business2TelephoneNumber As String = String.Empty
        Public CompanyTelephoneNumber As String = String.Empty
        Public CarTelephoneNumber As String = String.Empty
        Public RadioTelephoneNumber As String = String.Empty
    End Class

End Namespace

Namespace Global.Microsoft.WindowsMobile.PocketOutlook.MessageInterception
End Namespace
