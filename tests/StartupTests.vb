Imports System.Reflection

''' <summary>
''' From the logon to the main window and the maintenance screens: frmLogon's check against
''' tblEmployees, frmMain's menu and update link, and the buttons of frmMaintenance.
''' </summary>
<Collection("Database")>
Public Class StartupTests

    Private ReadOnly m_fixture As DatabaseFixture

    ''' <summary>
    ''' xUnit hands in the fixture shared by the "Database" collection; the fixture is kept for the
    ''' inserts and queries that the tests make themselves.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
        ' frmLogon reads the connection from the settings file on load and on every check.
        Settings.ConnectionString = fixture.ConnectionString
        Settings.SaveSettings()
    End Sub

    <Fact>
    Public Sub RightPasswordOpensTheMainWindowWithTheUserName()
        ' The stored password is "Secret" but "SECRET" is typed below, and the test still expects
        ' the main window, so the logon check must accept the password whatever its case.
        Dim strUser As String = AddEmployee("Anna", "Master", "Secret", True)
        Dim frmLogonForm As frmLogon = ShowLogon()
        frmLogonForm.txtUserName.Text = strUser
        frmLogonForm.txtPassword.Text = "SECRET"

        frmLogonForm.btnOk.PerformClick()

        ' Single fails if any other frmMain is still open, so every test that opens one closes it
        ' in Finally.
        Dim frm As frmMain = Application.OpenForms.OfType(Of frmMain)().Single()
        Try
            Assert.True(frmLogonForm.IsDisposed)
            Assert.Equal("Anna Master", frm.txtCurrentUser.Text)
            Assert.True(frm.lblMasterUser.Visible)
            ' blnMasterUser is shared program state that the logon sets from the employee's Master
            ' column.
            Assert.True(blnMasterUser)

            ' A master user gets the Maintenance window inside the main window.
            ClickMenu(frm, "Maintenance")
            Assert.Contains(frm.MdiChildren, Function(f) TypeOf f Is frmMaintenance AndAlso f.Visible)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordOrUnknownUserSaysSoAndCountsATry()
        Dim strUser As String = AddEmployee("Ben", "Wrong", "right", False)
        Dim frmLogonForm As frmLogon = ShowLogon()
        Try
            ' A freshly shown logon starts with three tries; each failed check counts one down, so
            ' the two failures below give 2 and then 1.
            Assert.Equal(3, intLogonTries)
            ' The answerer clicks OK on each message box raised inside this block and records its
            ' text, so the refusals do not block the test.
            Using answers As New DialogAnswerer(DialogResult.OK)
                frmLogonForm.txtUserName.Text = strUser
                frmLogonForm.txtPassword.Text = "wrong"
                frmLogonForm.btnOk.PerformClick()
                Assert.Equal(2, intLogonTries)

                ' An unknown user name is refused with the same message and counts a try just as a
                ' wrong password does.
                frmLogonForm.txtUserName.Text = strUser & "-nobody"
                frmLogonForm.txtPassword.Text = "right"
                frmLogonForm.btnOk.PerformClick()
                Assert.Equal(1, intLogonTries)

                Assert.Equal(2, answers.Texts.Count)
                Assert.All(answers.Texts, Sub(t) Assert.StartsWith("Password is Incorrect", t))
            End Using
            ' After failures the logon stays open and no main window appears.
            Assert.False(frmLogonForm.IsDisposed)
            Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
        Finally
            frmLogonForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EmptyUserNameOrPasswordIsAskedForWithoutCountingATry()
        Dim strUser As String = AddEmployee("Cleo", "Empty", "pw", False)
        Dim frmLogonForm As frmLogon = ShowLogon()
        Try
            Using answers As New DialogAnswerer(DialogResult.OK)
                frmLogonForm.txtUserName.Text = ""
                frmLogonForm.txtPassword.Text = "pw"
                frmLogonForm.btnOk.PerformClick()

                frmLogonForm.txtUserName.Text = strUser
                frmLogonForm.txtPassword.Text = ""
                frmLogonForm.btnOk.PerformClick()

                Assert.Equal(2, answers.Texts.Count)
                Assert.Contains("You didn't enter a user", answers.Texts(0))
                Assert.Contains("You didn't enter a password", answers.Texts(1))
            End Using
            ' Both empty-field prompts leave the counter at its starting 3.
            Assert.Equal(3, intLogonTries)
            Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
        Finally
            frmLogonForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OrdinaryUserIsDeniedMaintenanceAndOkClosesTheNotice()
        Dim strUser As String = AddEmployee("Dan", "Worker", "pw", False)
        Dim frmLogonForm As frmLogon = ShowLogon()
        frmLogonForm.txtUserName.Text = strUser
        frmLogonForm.txtPassword.Text = "pw"
        frmLogonForm.btnOk.PerformClick()
        Dim frm As frmMain = Application.OpenForms.OfType(Of frmMain)().Single()
        Try
            Assert.False(frm.lblMasterUser.Visible)
            Dim lstDenied As New List(Of frmAccessDenied)
            Dim lstStillOpen As New List(Of frmAccessDenied)
            ' The form timer ticks on the UI thread, so it still runs while ClickMenu is blocked
            ' in the notice's modal loop.
            Using tmr As New Timer With {.Interval = 50}
                AddHandler tmr.Tick,
                    Sub()
                        For Each frmDenied As frmAccessDenied In Application.OpenForms.OfType(Of frmAccessDenied)().Where(Function(f) f.Visible).ToList()
                            ' The first time a notice is seen, its OK is clicked; a notice seen
                            ' again on a later tick means OK did not close it.
                            If Not lstDenied.Contains(frmDenied) Then
                                lstDenied.Add(frmDenied)
                                frmDenied.btnOk.PerformClick()
                            Else
                                ' OK left it open: close it so that the test does not wait.
                                lstStillOpen.Add(frmDenied)
                                frmDenied.DialogResult = DialogResult.Cancel
                            End If
                        Next
                    End Sub
                tmr.Start()

                ClickMenu(frm, "Maintenance")
            End Using

            ' Exactly one notice was shown, and OK closed it on the first click.
            Assert.Single(lstDenied)
            Assert.Empty(lstStillOpen)
            Assert.DoesNotContain(frm.MdiChildren, Function(f) TypeOf f Is frmMaintenance)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NewerVersionInTheManifestLetsTheLinkStartTheUpdater()
        ' updater.ini, updater.log and updater.exe are looked for in the folder of the assembly
        ' that holds the update check.
        Dim strFolder As String = Path.GetDirectoryName(GetType(AdvancedInstallerUpdate).Assembly.Location)
        Dim strIni As String = Path.Combine(strFolder, "updater.ini")
        Dim strLog As String = Path.Combine(strFolder, "updater.log")
        ' The GUID in "N" format gives a 32-digit name of its own, so parallel or repeated runs do
        ' not share a manifest.
        Dim strManifest As String = Path.Combine(Path.GetTempPath(), "sms-update-" & Guid.NewGuid().ToString("N") & ".txt")
        ' 99.0.0 is higher than the program's version, so the check finds an update.
        File.WriteAllText(strManifest, "[Update]" & vbCrLf & "Version = 99.0.0" & vbCrLf)
        File.WriteAllText(strIni, "[General]" & vbCrLf & "URL=" & New Uri(strManifest).AbsoluteUri & vbCrLf)
        ' The log is deleted first so that only a log written by this run counts as proof that the
        ' updater started.
        File.Delete(strLog)
        Try
            Using frm As New frmMain
                frm.Show()
                ' DoEvents lets the load handler run the update check before the label is read.
                Application.DoEvents()
                Assert.Equal("Update Available, Click Here!", frm.llUpdaterLabel.Text)
                Assert.True(File.Exists(Path.Combine(strFolder, "updater.exe")), "updater.exe is not beside the program in " & strFolder)

                ClickLink(frm.llUpdaterLabel)

                ' The updater writes its log when started; the wait is up to the default 15
                ' seconds.
                Assert.True(WaitForFile(strLog), "updater.exe was not started")
                Assert.Contains("started with: /checknow", File.ReadAllText(strLog))
                frm.Close()
            End Using
        Finally
            File.Delete(strIni)
            File.Delete(strManifest)
            File.Delete(strLog)
        End Try
    End Sub

    <Fact>
    Public Sub WithoutUpdateTheLinkStartsNothing()
        Dim strFolder As String = Path.GetDirectoryName(GetType(AdvancedInstallerUpdate).Assembly.Location)
        Dim strLog As String = Path.Combine(strFolder, "updater.log")
        ' Without updater.ini there is no manifest to read, and the label reports the program as
        ' up to date.
        File.Delete(Path.Combine(strFolder, "updater.ini"))
        File.Delete(strLog)
        Using frm As New frmMain
            frm.Show()
            Application.DoEvents()
            Assert.Equal("SMS is up to Date", frm.llUpdaterLabel.Text)

            ClickLink(frm.llUpdaterLabel)

            ' Only 2 seconds are waited here: no log in that time is taken as nothing having been
            ' started.
            Assert.False(WaitForFile(strLog, 2000))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MaintenanceButtonsOpenTheirForms()
        Using frm As New frmMaintenance
            frm.Show()
            Application.DoEvents()
            ' Besides message boxes, the answerer answers and records a modal form named
            ' frmPalletSetup, which therefore cannot be found among open forms afterwards.
            Using answers As New DialogAnswerer(DialogResult.OK, "frmPalletSetup")
                AssertOpens(Of frmEmployees)(frm.btnEmployee)
                AssertOpens(Of frmProducts)(frm.btnProducts)
                AssertOpens(Of frmDestination)(frm.btnDestination)
                AssertOpens(Of frmFishSpecie)(frm.btnSpecies)
                AssertOpens(Of frmBoat)(frm.btnBoats)
                AssertOpens(Of frmLabelLayout)(frm.btnLabel)
                AssertOpens(Of frmDebugging)(frm.btnSetupandDebuggging)

                frm.btnPalletSetup.PerformClick()
                Assert.Equal({"frmPalletSetup"}, answers.Dialogs)
            End Using
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PalletStockValueOpensOnlyBehindTheRegistrationPassword()
        ' The registration password is set by UPDATE, which needs at least one row to change.
        If CInt(m_fixture.Scalar("SELECT COUNT(*) FROM [tblRegistration]")) = 0 Then
            m_fixture.Execute("INSERT INTO [tblRegistration] ([Company]) VALUES (@Company)", New SqlParameter("@Company", "Test"))
        End If
        m_fixture.Execute("UPDATE [tblRegistration] SET [Password] = @Password", New SqlParameter("@Password", "Stock1"))
        ' The first try differs from "Stock1" only in case, so it tests that the password check is
        ' case-sensitive.
        Dim astrTries() As String = {"stock1", "Stock1"}
        Dim intTry As Integer = 0
        Using frm As New frmMaintenance
            frm.Show()
            Application.DoEvents()
            Using answers As New DialogAnswerer(DialogResult.OK, "frmStockValueReport")
                Using tmr As New Timer With {.Interval = 50}
                    ' Types the passwords into the dialog one after the other, as a user would.
                    AddHandler tmr.Tick,
                        Sub()
                            Dim frmAsk As frmPassword = Application.OpenForms.OfType(Of frmPassword)().FirstOrDefault(Function(f) f.Visible)
                            ' The second condition waits until the refusal box for the previous
                            ' try has been answered: after "stock1" intTry is 1 and typing resumes
                            ' only once Texts.Count reaches 1.
                            If frmAsk Is Nothing OrElse answers.Texts.Count < intTry Then Exit Sub
                            If intTry >= astrTries.Length Then
                                ' Still asking after the right password: give up so that the test does not wait.
                                frmAsk.DialogResult = DialogResult.Cancel
                                Exit Sub
                            End If
                            frmAsk.txtPassword.Text = astrTries(intTry)
                            intTry += 1
                            frmAsk.btnOk.PerformClick()
                        End Sub
                    tmr.Start()

                    frm.btnViewPalletStockValue.PerformClick()
                End Using

                ' The password is case-sensitive: the first try is refused and the dialog stays
                ' open for the second, which opens the report.
                Assert.Equal(2, intTry)
                ' Exactly one refusal, for the "stock1" try; "Stock1" then opens the report as the
                ' only recorded dialog.
                Assert.Equal(1, answers.Texts.Where(Function(t) t = "Invalid Password Entered !, Please try again.").Count())
                Assert.Equal({"frmStockValueReport"}, answers.Dialogs)
            End Using
            frm.Close()
        End Using
    End Sub

    ''' <summary>Adds an employee with a user name of its own and returns that name.</summary>
    Private Function AddEmployee(strFirstName As String, strLastName As String, strPassword As String, blnMaster As Boolean) As String
        ' A unique user name keeps rows from earlier runs from matching the logon.
        Dim strUser As String = "startup-" & Guid.NewGuid().ToString("N")
        m_fixture.Execute("INSERT INTO [tblEmployees] ([FirstName], [LastName], [UserName], [Password], [Master]) VALUES (@FirstName, @LastName, @UserName, @Password, @Master)",
                          New SqlParameter("@FirstName", strFirstName), New SqlParameter("@LastName", strLastName),
                          New SqlParameter("@UserName", strUser), New SqlParameter("@Password", strPassword),
                          New SqlParameter("@Master", blnMaster))
        Return strUser
    End Function

    Private Shared Function ShowLogon() As frmLogon
        Dim frm As New frmLogon
        frm.Show()
        ' DoEvents lets the form's load handler finish before the test types into it.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub ClickMenu(frm As frmMain, strKey As String)
        ' The menu item is found by control name, "item" plus the key; if no control has that
        ' name, the lookup gives Nothing and the click fails.
        CType(frm.uebMenu.Controls("item" & strKey), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Raises the link label's LinkClicked for its link, as a click on it does.</summary>
    Private Shared Sub ClickLink(llLink As LinkLabel)
        ' OnLinkClicked is protected, so it is invoked by reflection with the label's first link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(llLink, {New LinkLabelLinkClickedEventArgs(llLink.Links(0))})
    End Sub

    Private Shared Sub AssertOpens(Of T As Form)(btn As Infragistics.Win.Misc.UltraButton)
        btn.PerformClick()
        Application.DoEvents()
        ' SingleOrDefault gives Nothing when the form did not open and throws if two are open.
        Dim frmOpened As T = Application.OpenForms.OfType(Of T)().SingleOrDefault()
        Assert.True(frmOpened IsNot Nothing AndAlso frmOpened.Visible, GetType(T).Name & " was not opened")
        ' The opened form is closed so that the next button's check finds only its own form.
        frmOpened.Close()
    End Sub

    Private Shared Function WaitForFile(strPath As String, Optional intMilliseconds As Integer = 15000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < intMilliseconds
            ' The file must also have content, since it may exist before the updater has written
            ' to it.
            If File.Exists(strPath) AndAlso File.ReadAllText(strPath).Length > 0 Then Return True
            ' The file is polled every 100 ms until it is found or the time runs out.
            Threading.Thread.Sleep(100)
        Loop
        Return False
    End Function

End Class
