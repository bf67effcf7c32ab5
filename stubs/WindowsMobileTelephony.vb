' Stand-in for Microsoft.WindowsMobile.Telephony, the phone's dialler, which this machine does not
' have: Talk writes the number it was asked to dial to standard output.
Namespace Global.Microsoft.WindowsMobile.Telephony

    Public Class Phone
        Public Sub Talk(ByVal phoneNumber As String)
            Console.WriteLine("Talk: " & phoneNumber)
        End Sub
    End Class

End Namespace
