' Stand-in for Microsoft.WindowsMobile.Forms and Microsoft.WindowsCE.Forms, the device's contact
' chooser and soft keyboard, which this machine does not have. The chooser is a plain dialog in
' which the user types a contact's name and mobile number.
Imports Microsoft.WindowsMobile.PocketOutlook

Namespace Global.Microsoft.WindowsMobile.Forms

    Public Class ChooseContactDialog
        Public HideNew As Boolean
        Public Owner As Form
        Public Title As String = String.Empty
        Public SelectedContact As Contact

        Public Function ShowDialog() As DialogResult
            Using f As New Form, txtName As New TextBox, txtNumber As New TextBox, btnOk As New Button, btnCancel As New Button
                f.Text = Title
                txtName.SetBounds(5, 5, 200, 20)
                txtNumber.SetBounds(5, 30, 200, 20)
                btnOk.SetBounds(5, 55, 60, 22)
                btnOk.Text = "OK"
                btnOk.DialogResult = DialogResult.OK
                btnCancel.SetBounds(70, 55, 60, 22)
                btnCancel.Text = "Cancel"
                btnCancel.DialogResult = DialogResult.Cancel
                f.Controls.AddRange(New Control() {txtName, txtNumber, btnOk, btnCancel})
                f.AcceptButton = btnOk
                f.CancelButton = btnCancel
                SelectedContact = Nothing
                Dim result As DialogResult = f.ShowDialog(Owner)
                If result = DialogResult.OK Then
                    SelectedContact = New Contact
                    SelectedContact.FileAs = txtName.Text
                    SelectedContact.MobileTelephoneNumber = txtNumber.Text
                End If
                Return result
            End Using
        End Function
    End Class

End Namespace

Namespace Global.Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' Setting Enabled only stores the flag in this stub, while the real InputPanel shows or
        ''' hides the soft keyboard.
        ''' </summary>
        Public Enabled As Boolean

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace
