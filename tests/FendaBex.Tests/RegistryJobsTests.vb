''' <summary>The jobs on stored systems, each run from frmLogin as the program shows it.</summary>
Public Class RegistryJobsTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with no stored systems.
    ''' </summary>
    Public Sub New()
        FreshRegistry()
    End Sub

    <Fact>
    Public Sub StartCreatesTheSystemsKeyThenListsEachStoredSystem()
        ' The program runs in its own process, on a registry folder of its own, so its start finds
        ' no Systems key and must create it.
        Using program As Process = StartWithOwnRegistry("FendaBex.exe")
            ' The folder that holds the key under the child's registry folder; the path is spelled
            ' in lower case.
            Dim systemsFolder As String = IO.Path.Combine(program.StartInfo.EnvironmentVariables("MONO_REGISTRY_PATH"), "LocalMachine", "software", "tellerio", "systems")
            Dim waited As Stopwatch = Stopwatch.StartNew()
            ' Polls every 100 ms and stops once the folder appears, the program exits, or 60
            ' seconds pass.
            Do Until IO.Directory.Exists(systemsFolder) OrElse program.HasExited OrElse waited.Elapsed.TotalSeconds > 60
                Threading.Thread.Sleep(100)
            Loop
            ' Whether the program was alive is taken before Kill, so a program that exited early
            ' fails the test. The kill comes before the asserts, so a failed assert leaves no
            ' process running.
            Dim running As Boolean = Not program.HasExited
            If running Then program.Kill()
            Assert.True(running)
            Assert.True(IO.Directory.Exists(systemsFolder))
        End Using

        ' This process's registry was emptied in the constructor, so the grid starts without rows.
        Using login As frmLogin = ShowLogin()
            Assert.Equal(0, login.dgvLoginSystems.Rows.Count)
        End Using
        Store("Prod", "Production box", "PRD", "db1")
        Using login As frmLogin = ShowLogin()
            Dim grid As DataGridView = login.dgvLoginSystems
            ' The headers follow the value names that Store writes, in the same order.
            Assert.Equal({"Description", "System Description", "SID", "Server/IP Address"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal({"Prod", "Production box", "PRD", "db1"}, RowValues(grid, 0))
        End Using
    End Sub

    <Fact>
    Public Sub CreateItemAddStoresTheSystemAndTheGridShowsIt()
        Using login As frmLogin = ShowLogin()
            ' The handler is registered before the click, so its timer is already running when the
            ' dialog opens.
            WhenShown("New Entry", Sub(dialog)
                                       Fill(dialog, "Prod", "Production box", "PRD", "db1")
                                       Click(dialog, "btnAdd")
                                   End Sub)
            Click(login, "btnSysCreateItem")
            Assert.Equal({"Prod", "Production box", "PRD", "db1"}, Stored("PRD"))
            Assert.Equal({"Prod", "Production box", "PRD", "db1"}, RowValues(login.dgvLoginSystems, 0))
        End Using
    End Sub

    <Fact>
    Public Sub CreateItemRefusesASystemIdThatIsStoredAlready()
        ' PRD is stored first, so adding PRD again is a duplicate.
        Store("Prod", "Production box", "PRD", "db1")
        Dim sidColor As Color
        Using login As frmLogin = ShowLogin()
            ' Both timers run at once, and each acts only on the window with its own title.
            Dim said As List(Of String) = Answer("Redundancy Error!", "OK")
            WhenShown("New Entry", Sub(dialog)
                                       Fill(dialog, "Other", "Other box", "PRD", "db2")
                                       Click(dialog, "btnAdd")
                                       ' The colour is read after the refused Add and before
                                       ' Cancel closes the dialog.
                                       sidColor = Find(Of TextBox)(dialog, "txtSID").BackColor
                                       Click(dialog, "btnCancel")
                                   End Sub)
            Click(login, "btnSysCreateItem")
            Assert.Equal({"'System Id' (PRD) you entered already exists. Please try with different 'System Id'."}, said)
            Assert.Equal(Color.Yellow, sidColor)
            ' The stored values still end in db1, not db2, so the duplicate overwrote nothing.
            Assert.Equal({"Prod", "Production box", "PRD", "db1"}, Stored("PRD"))
            Assert.Equal(1, login.dgvLoginSystems.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CreateItemCancelClearsTheFieldsAndStoresNothing()
        Using login As frmLogin = ShowLogin()
            ' The dialog is kept so that it can be inspected after it closes.
            Dim dialog As Form = Nothing
            WhenShown("New Entry", Sub(shown)
                                       dialog = shown
                                       Fill(shown, "Prod", "Production box", "PRD", "db1")
                                       Click(shown, "btnCancel")
                                   End Sub)
            Click(login, "btnSysCreateItem")
            Assert.False(dialog.Visible)
            Assert.Equal("", Find(Of TextBox)(dialog, "txtSID").Text)
            Assert.Null(Stored("PRD"))
            ' The Systems key exists because FreshRegistry created it, so OpenSubKey does not
            ' return Nothing here.
            Assert.Empty(Registry.LocalMachine.OpenSubKey(SystemsKey).GetSubKeyNames())
        End Using
    End Sub

    ''' <summary>
    ''' Runs in a process of its own (see Program), so that the error image is found below
    ''' Application.StartupPath as it is when the program starts.
    ''' </summary>
    <Fact>
    Public Sub CreateItemNamesTheFirstEmptyFieldInFormOrderAndStoresNothing()
        ' The test assembly runs as its own program; its Main prints what EmptyFields returns.
        Using run As Process = StartWithOwnRegistry("FendaBex.Tests.exe")
            Dim seen As String = run.StandardOutput.ReadToEnd()
            ' Traced: with Description and SID both empty, Description is named first; once it is
            ' filled, System Id is named; the last Add stores all four values.
            Assert.Equal("Please enter 'Description'.|image shown|nothing stored|Please enter 'System Id'.|image shown|nothing stored|Prod,Production box,PRD,db1", seen.Trim())
        End Using
    End Sub

    ''' <summary>Leaves fields empty one after another, then fills them; says what it saw.</summary>
    Public Shared Function EmptyFields() As String
        ' Observations are collected in the order they happen and joined with "|" at the end.
        Dim seen As New List(Of String)
        Using login As frmLogin = ShowLogin()
            WhenShown("New Entry", Sub(dialog)
                                       Dim errorText As Label = Find(Of Label)(dialog, "lblErr1")
                                       Dim errorImage As PictureBox = Find(Of PictureBox)(dialog, "picBoxError")
                                       ' Each step records the message, or "no message". It adds
                                       ' "image shown" only when the picture box is visible and
                                       ' holds an image, and "nothing stored" when Systems has no
                                       ' subkey.
                                       Dim addAndSee As Action = Sub()
                                                                     Click(dialog, "btnAdd")
                                                                     seen.Add(If(errorText.Visible, errorText.Text, "no message"))
                                                                     If errorImage.Visible AndAlso errorImage.Image IsNot Nothing Then seen.Add("image shown")
                                                                     If Registry.LocalMachine.OpenSubKey(SystemsKey).SubKeyCount = 0 Then seen.Add("nothing stored")
                                                                 End Sub
                                       ' Two fields are left empty, so the message shows which one
                                       ' the form checks first.
                                       Fill(dialog, "", "Production box", "", "db1")
                                       addAndSee()
                                       Find(Of TextBox)(dialog, "txtDescription").Text = "Prod"
                                       addAndSee()
                                       Find(Of TextBox)(dialog, "txtSID").Text = "PRD"
                                       ' All four fields are filled now, so the Add is not checked
                                       ' here; only the stored result is checked below.
                                       Click(dialog, "btnAdd")
                                   End Sub)
            Click(login, "btnSysCreateItem")
        End Using
        ' When PRD is missing, the fallback array makes the output read "not stored" instead of
        ' failing on Nothing.
        seen.Add(String.Join(",", If(Stored("PRD"), {"not stored"})))
        Return String.Join("|", seen)
    End Function

    <Fact>
    Public Sub ChangeItemOverwritesTheSelectedSystem()
        Store("Prod", "Production box", "PRD", "db1")
        Store("Test", "Test box", "TST", "db2")
        Dim shownValues As String() = Nothing, sidEnabled As Boolean = True
        Using login As frmLogin = ShowLogin()
            Dim grid As DataGridView = login.dgvLoginSystems
            ' The grid's row order is not assumed: the row whose SID cell holds TST is chosen.
            ' With only two rows, it is row 0 or row 1.
            Dim row As Integer = If(CStr(grid.Rows(0).Cells(2).Value) = "TST", 0, 1)
            ' Setting the current cell selects the row that Change works on.
            grid.CurrentCell = grid.Rows(row).Cells(2)
            WhenShown("Change Entry", Sub(dialog)
                                          ' The values are read as the dialog opens, before any of
                                          ' them is edited.
                                          shownValues = {"txtDescription", "txtSysDescription", "txtSID", "txtServerIPAddress"}.Select(Function(name) Find(Of TextBox)(dialog, name).Text).ToArray()
                                          sidEnabled = Find(Of TextBox)(dialog, "txtSID").Enabled
                                          Find(Of TextBox)(dialog, "txtDescription").Text = "Quality"
                                          Find(Of TextBox)(dialog, "txtServerIPAddress").Text = "db3"
                                          Click(dialog, "btnAdd")
                                      End Sub)
            Click(login, "btnSysChangeItem")
            Assert.Equal({"Test", "Test box", "TST", "db2"}, shownValues)
            Assert.False(sidEnabled)
            ' Only TST is overwritten, and its SID and System Description keep their values.
            Assert.Equal({"Quality", "Test box", "TST", "db3"}, Stored("TST"))
            Assert.Equal({"Prod", "Production box", "PRD", "db1"}, Stored("PRD"))
            ' The row is found by its content, since its position after the refresh is not
            ' assumed.
            Assert.Contains(grid.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "Quality" AndAlso CStr(r.Cells(3).Value) = "db3")
        End Using
    End Sub

    <Fact>
    Public Sub DeleteItemRemovesTheSelectedSystemOnlyOnYes()
        Store("Prod", "Production box", "PRD", "db1")
        Using login As frmLogin = ShowLogin()
            ' Answering No must leave the stored system and the grid row unchanged.
            Dim said As List(Of String) = Answer("TELLERIO Login API", "No")
            Click(login, "btnSysDeleteItem")
            Assert.Equal({"Are you sure to delete?"}, said)
            Assert.NotNull(Stored("PRD"))
            Assert.Equal(1, login.dgvLoginSystems.Rows.Count)

            ' The returned list is not needed the second time; only the answer Yes matters.
            Answer("TELLERIO Login API", "Yes")
            Click(login, "btnSysDeleteItem")
            Assert.Null(Stored("PRD"))
            Assert.Equal(0, login.dgvLoginSystems.Rows.Count)
        End Using
    End Sub

End Class
