' Lets the user register a system by entering a description, system description, system ID and
' server/IP address, and stores them as string values of a registry key under HKLM\Software named
' after the system ID. Add runs checkValidation first. When the ID box is enabled, it then scans
' the existing system keys for a matching ID, and only when none matches is the key created and
' filled. After saving, the form closes and calls retrieveKeys on the open login form. Load and
' Cancel clear the four text boxes.
Imports Microsoft.Win32
Public Class frmCreateItem

    Private Sub frmCreateItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtSID.BackColor = Color.White
            picBoxError.Hide()
            lblErr1.Hide()
            ' The boxes are cleared only while the ID box is enabled, so with it disabled, any
            ' text put into the boxes before the form was shown stays.
            If txtSID.Enabled = True Then
                txtDescription.Text = ""
                txtSysDescription.Text = ""
                txtSID.Text = ""
                txtServerIPAddress.Text = ""
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim isValidate As Boolean = checkValidation()
            Dim isExisting As Boolean = False
            Dim subkeyName As String
            ' The form is looked up by name and held as Object, so the retrieveKeys call later is
            ' resolved late, at run time.
            Dim openFormLogin As Object = Application.OpenForms("frmLogin")


            If isValidate = True Then
                ' The duplicate scan runs only with the ID box enabled. Otherwise isExisting stays
                ' False, and the save below writes over an existing key with that name.
                If txtSID.Enabled = True Then
                    Dim reg As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\TELLERIO\Systems\")
                    Dim subkeys() As String = reg.GetSubKeyNames()

                    For Each subkeyName In subkeys
                        Dim subkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\TELLERIO\Systems\" & subkeyName, True)
                        ' This matches the stored SID value, not the subkey name, and ignores
                        ' case, so entering "abc" finds a stored "ABC".
                        If String.Equals(txtSID.Text, subkey.GetValue("SID").ToString(), StringComparison.OrdinalIgnoreCase) Then
                            isExisting = True
                            subkey.Close()
                            Exit For
                        End If
                        subkey.Close()
                    Next

                    reg.Close()
                End If
            End If

            If isValidate = True Then
                If isExisting = False Then
                    ' CreateSubKey also creates the missing parent keys on the path and just opens
                    ' the key if it already exists. This needs write rights to HKLM.
                    Dim regMachineSoftware As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True)
                    regMachineSoftware.CreateSubKey("TELLERIO\Systems\" & txtSID.Text)
                    regMachineSoftware.Close()

                    ' The value names must match the "SID" name that the scan above reads back.
                    Dim reg As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\TELLERIO\Systems\" & txtSID.Text, True)
                    reg.SetValue("Description", txtDescription.Text)
                    reg.SetValue("System Description", txtSysDescription.Text)
                    reg.SetValue("SID", txtSID.Text)
                    reg.SetValue("Server/IP Address", txtServerIPAddress.Text)
                    reg.Close()
                    ' The form is closed before the login form is refreshed, and the new key is
                    ' already written when retrieveKeys runs.
                    Me.Close()
                    openFormLogin.retrieveKeys()
                    txtDescription.Text = ""
                    txtSysDescription.Text = ""
                    txtSID.Text = ""
                    txtServerIPAddress.Text = ""

                Else
                    MsgBox("'System Id' (" + txtSID.Text + ") you entered already exists. Please try with different 'System Id'.", MsgBoxStyle.Critical, "Redundancy Error!")
                    ' The yellow highlight stays until the next Load resets it to white.
                    txtSID.BackColor = Color.Yellow
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching the registry.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtDescription.Text = ""
        txtSysDescription.Text = ""
        txtSID.Text = ""
        txtServerIPAddress.Text = ""
        Me.Close()
    End Sub

    Private Function checkValidation() As Boolean
        Try
            ' The fields are checked in this order, and the first empty one gets the message, so
            ' only one error shows at a time. Only an exactly empty string fails, so text of
            ' spaces passes.
            If txtDescription.Text = "" Then
                picBoxError.Show()
                lblErr1.Show()
                picBoxError.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Image", "ErrorImage.jpg"))
                lblErr1.Text = "Please enter 'Description'."
                Return False
            ElseIf txtSysDescription.Text = "" Then
                picBoxError.Show()
                lblErr1.Show()
                picBoxError.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Image", "ErrorImage.jpg"))
                lblErr1.Text = "Please enter 'System Description'."
                Return False
            ElseIf txtSID.Text = "" Then
                picBoxError.Show()
                lblErr1.Show()
                picBoxError.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Image", "ErrorImage.jpg"))
                lblErr1.Text = "Please enter 'System Id'."
                Return False
            ElseIf txtServerIPAddress.Text = "" Then
                picBoxError.Show()
                lblErr1.Show()
                picBoxError.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Image", "ErrorImage.jpg"))
                lblErr1.Text = "Please enter 'Server/IP Address'."
                Return False
            End If
            ' The error picture and label are not hidden on success; Load is what hides them.
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
