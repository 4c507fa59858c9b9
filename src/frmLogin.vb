Imports Microsoft.Win32

''' <summary>
''' Form that lists server entries stored as subkeys of a fixed path under HKLM\Software. It lets
''' the user add, change or delete those entries, and it tests a SQL connection to the address of
''' the selected entry.
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim regKey As RegistryKey

        Try
            ' The Systems path is opened with write access and created so that retrieveKeys can
            ' open it later. CreateSubKey keeps an existing key and its subkeys, so loading the
            ' form again loses no entries.
            regKey = Registry.LocalMachine.OpenSubKey("Software", True)
            regKey.CreateSubKey("TELLERIO\Systems\").Close()
            regKey.Close()

            Call retrieveKeys()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub retrieveKeys()
        Dim tbl As DataTable
        Dim col_Description, col_System_Description, col_SID, col_Server_IP_Address As DataColumn
        Dim row As DataRow
        Dim keySubKeys As RegistryKey
        Dim regKeyID As String
        Dim regKey As RegistryKey
        Try
            ' The table's column order (Description, System Description, SID, Server/IP Address)
            ' matters because the button handlers read the selected row's cells by index 0 to 3.
            tbl = New DataTable()
            col_Description = New DataColumn("Description")
            col_Description.DataType = System.Type.GetType("System.String")
            tbl.Columns.Add(col_Description)

            col_System_Description = New DataColumn("System Description")
            col_System_Description.DataType = System.Type.GetType("System.String")
            tbl.Columns.Add(col_System_Description)

            col_SID = New DataColumn("SID")
            col_SID.DataType = System.Type.GetType("System.String")
            tbl.Columns.Add(col_SID)

            col_Server_IP_Address = New DataColumn("Server/IP Address")
            col_Server_IP_Address.DataType = System.Type.GetType("System.String")
            tbl.Columns.Add(col_Server_IP_Address)

            keySubKeys = Registry.LocalMachine.OpenSubKey("Software\TELLERIO\Systems\")

            ' Each subkey becomes one row. If a subkey lacks any of the four values, GetValue
            ' returns Nothing, ToString throws, and the whole refresh aborts. With no subkeys, the
            ' grid is bound to an empty table.
            For Each regKeyID In keySubKeys.GetSubKeyNames
                regKey = Registry.LocalMachine.OpenSubKey("Software\TELLERIO\Systems\" & regKeyID, True)

                row = tbl.NewRow

                row.Item(0) = regKey.GetValue("Description").ToString
                row.Item(1) = regKey.GetValue("System Description").ToString
                row.Item(2) = regKey.GetValue("SID").ToString
                row.Item(3) = regKey.GetValue("Server/IP Address").ToString

                tbl.Rows.Add(row)

                regKey.Close()
            Next

            keySubKeys.Close()

            ' Rebinding replaces the grid's entire contents, which is why the delete handler calls
            ' this method again. The widths are set only after binding because the grid generates
            ' its columns from the table.
            dgvLoginSystems.DataSource = tbl
            dgvLoginSystems.Columns(0).Width = 100
            dgvLoginSystems.Columns(1).Width = 150
            dgvLoginSystems.Columns(2).Width = 50
            dgvLoginSystems.Columns(3).Width = 150

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnSysCreateItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysCreateItem.Click
        ' Uses the default instance of the entry form, unlike the change handler, which configures
        ' a fresh instance.
        frmCreateItem.ShowDialog()
    End Sub

    Private Sub btnSysChangeItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysChangeItem.Click
        Dim frmCI As frmCreateItem
        Try
            ' A new instance keeps the "Change" relabelling and the prefilled fields off the
            ' default instance used for adding. SID is locked because the delete handler treats it
            ' as the registry subkey name.
            frmCI = New frmCreateItem

            With frmCI
                .Text = "Change Entry"
                .btnAdd.Text = "&Change"
                ' Every SelectedRows(0) read in this file throws when no grid row is selected.
                .txtDescription.Text = dgvLoginSystems.SelectedRows(0).Cells(0).Value.ToString
                .txtSysDescription.Text = dgvLoginSystems.SelectedRows(0).Cells(1).Value.ToString
                .txtSID.Text = dgvLoginSystems.SelectedRows(0).Cells(2).Value.ToString
                .txtSID.Enabled = False
                .txtSID.BackColor = Color.White
                .txtServerIPAddress.Text = dgvLoginSystems.SelectedRows(0).Cells(3).Value.ToString
                .ShowDialog()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnSysDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysDeleteItem.Click
        Dim regKey As RegistryKey
        Dim askResponce As New DialogResult
        Try
            ' MsgBox returns a MsgBoxResult. Comparing it with DialogResult.Yes works because both
            ' enums give Yes the value 6.
            askResponce = MsgBox("Are you sure to delete?", MsgBoxStyle.YesNo, "TELLERIO Login API")

            If askResponce = DialogResult.Yes Then
                regKey = Registry.LocalMachine.OpenSubKey("Software\TELLERIO\Systems\", True)
                ' DeleteSubKey throws if the subkey named by the SID cell has subkeys of its own.
                regKey.DeleteSubKey(dgvLoginSystems.SelectedRows(0).Cells(2).Value.ToString)
                regKey.Close()
                Call retrieveKeys()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnSysLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysLogin.Click
        Dim ServerName As String = dgvLoginSystems.SelectedRows(0).Cells(3).Value.ToString
        Dim sqlconn As SqlClient.SqlConnection
        Dim connString As String
        Dim i As Integer

        Try
            ' PerformStep clamps at Maximum, so the 10,000 steps only advance the bar. DoEvents
            ' lets the bar and label paint before the blocking Open call.
            prgsBar.Value = 0
            prgsBar.Visible = True
            Label1.Visible = True
            Application.DoEvents()

            For i = 1 To 2000
                prgsBar.PerformStep()
            Next


            ' No database is named, so SQL authentication with the stored credentials lands in the
            ' login's default database.
            connString = "Server=" & ServerName & ";uid=" & My.Settings.SqlUserId & ";pwd=" & My.Settings.SqlPassword


            sqlconn = New SqlClient.SqlConnection(connString)

            For i = 1 To 2000
                prgsBar.PerformStep()
            Next

            For i = 1 To 3000
                prgsBar.PerformStep()
            Next

            ' Open blocks the UI thread until it connects or times out. Any failure, whatever its
            ' cause, ends in the Catch, which reports "could not be found."
            sqlconn.Open()

            For i = 1 To 3000
                prgsBar.PerformStep()
            Next

            ' The connection serves only as a reachability test. It is closed once goToUserLogin
            ' returns.
            If sqlconn.State = ConnectionState.Open Then
                prgsBar.Visible = False
                Label1.Visible = False
                Call goToUserLogin()
            End If
            sqlconn.Close()


        Catch ex As Exception
            prgsBar.Visible = False
            Label1.Visible = False

            MsgBox("Requested server (" & ServerName & ") could not be found.", MsgBoxStyle.Critical, "Error!")

        End Try
    End Sub

    Private Sub goToUserLogin()
        Try
            ' Shows a message only; it performs no navigation.
            MsgBox("You are now redirected to User Login page.", MsgBoxStyle.Information, "Success")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
