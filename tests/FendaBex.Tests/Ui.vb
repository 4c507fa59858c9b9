''' <summary>
''' Drives the program's forms as a user would, on a registry of the test run's own: a WinForms
''' timer answers each window that opens, from inside the modal loop that shows it.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui

    Public Const SystemsKey As String = "Software\TELLERIO\Systems"

    ''' <summary>
    ''' Points Mono's registry at a temp folder once, then removes every stored system. The Systems
    ''' key itself stays: Mono keeps the handles of keys it has opened, and a key deleted and made
    ''' anew in one process is written to the deleted folder.
    ''' </summary>
    Sub FreshRegistry()
        If Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") Is Nothing Then
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), "FendaBex.Tests." & Process.GetCurrentProcess().Id))
        End If
        Using systems As RegistryKey = Registry.LocalMachine.CreateSubKey(SystemsKey)
            For Each sid As String In systems.GetSubKeyNames()
                systems.DeleteSubKey(sid)
            Next
        End Using
    End Sub

    ''' <summary>Starts exeName from the test output folder with mono, on a registry folder of its own.</summary>
    Function StartWithOwnRegistry(exeName As String) As Process
        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exeName) & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("MONO_REGISTRY_PATH") = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Return Process.Start(start)
    End Function

    Sub Store(description As String, sysDescription As String, sid As String, server As String)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SystemsKey & "\" & sid)
            key.SetValue("Description", description)
            key.SetValue("System Description", sysDescription)
            key.SetValue("SID", sid)
            key.SetValue("Server/IP Address", server)
        End Using
    End Sub

    ''' <summary>The four values stored under the subkey named sid, or Nothing when there is none.</summary>
    Function Stored(sid As String) As String()
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(SystemsKey & "\" & sid)
            If key Is Nothing Then Return Nothing
            Return {"Description", "System Description", "SID", "Server/IP Address"}.Select(Function(name) CStr(key.GetValue(name))).ToArray()
        End Using
    End Function

    Function ShowLogin() As frmLogin
        Dim login As New frmLogin
        login.Show()
        Return login
    End Function

    Function RowValues(grid As DataGridView, index As Integer) As String()
        Return grid.Rows(index).Cells.Cast(Of DataGridViewCell)().Select(Function(cell) CStr(cell.Value)).ToArray()
    End Function

    Function Find(Of T As Control)(form As Form, name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Sub Click(form As Form, buttonName As String)
        Find(Of Button)(form, buttonName).PerformClick()
    End Sub

    Sub Fill(form As Form, description As String, sysDescription As String, sid As String, server As String)
        Find(Of TextBox)(form, "txtDescription").Text = description
        Find(Of TextBox)(form, "txtSysDescription").Text = sysDescription
        Find(Of TextBox)(form, "txtSID").Text = sid
        Find(Of TextBox)(form, "txtServerIPAddress").Text = server
    End Sub

    ''' <summary>Once a visible form titled title opens, runs act on it.</summary>
    Sub WhenShown(title As String, act As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = title AndAlso f.Visible)
                If shown Is Nothing Then Return
                timer.Dispose()
                act(shown)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Once a message box titled title opens, adds its text (as Mono's message box form holds it)
    ''' to the list returned and presses the button captioned caption.
    ''' </summary>
    Function Answer(title As String, caption As String) As List(Of String)
        Dim said As New List(Of String)
        WhenShown(title, Sub(box)
                             said.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                             box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
                         End Sub)
        Return said
    End Function

End Module
