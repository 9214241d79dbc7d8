Imports System.Reflection

''' <summary>
''' Each test runs the program in this process and ends it through Using, so no window outlives the
''' test.
''' </summary>
Public Class BrowserTests

    <Fact>
    Public Sub Browser_IsTitledAndShowsHomePage()
        Using app As New Program()
            Dim browser As Browser = Program.WaitForBrowser()
            Assert.Equal("FoodSearch", browser.Text)
            Assert.Contains("Welcome to FoodSearch.", Program.Page(browser).Text)
        End Using
    End Sub

    <Fact>
    Public Sub BackAndForward_StepThroughVisitedPagesWhilePossible()
        Dim second As String = Path.Combine(Program.Folder, "site", "second.html")
        ' The page is written into the served site folder before the program starts, so the server
        ' can deliver it; the Finally below removes it again.
        File.WriteAllText(second, "<p>Second page</p>")
        Try
            Using app As New Program()
                Dim browser As Browser = Program.WaitForBrowser()
                Dim back As Control = browser.Controls("BtnBack")
                Dim forward As Control = browser.Controls("BtnForward")
                ' With only the home page in history, both buttons start disabled.
                Assert.False(back.Enabled)
                Assert.False(forward.Enabled)

                ' Stands in for a clicked link.
                Dim url As String = String.Format("http://localhost:{0}/second.html", Program.PortOf(browser))
                ' Invoke runs Navigate on the window's thread and waits for it, so the button
                ' states are settled for the asserts; history is then home, second, with index 1
                ' current.
                browser.Invoke(New MethodInvoker(Sub() Program.Page(browser).Navigate(url, Nothing, Nothing, Nothing, Nothing)))
                Assert.True(back.Enabled)
                Assert.False(forward.Enabled)

                ' Back moves to index 0: nothing lies behind and the second page lies ahead, hence
                ' back off and forward on.
                Click(browser, "BtnBack")
                Assert.Contains("Welcome to FoodSearch.", Program.Page(browser).Text)
                Assert.False(back.Enabled)
                Assert.True(forward.Enabled)

                Click(browser, "BtnForward")
                Assert.Equal("Second page", Program.Page(browser).Text)
                Assert.True(back.Enabled)
                Assert.False(forward.Enabled)
            End Using
        Finally
            File.Delete(second)
        End Try
    End Sub

    <Fact>
    Public Sub PrintPage_PrintsCurrentPageToDefaultPrinter()
        ' The PDF printer writes each job into ~/PDF.
        Dim folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(folder)
        ' Only PDFs written after this moment count, so a job left from an earlier run cannot pass
        ' the test.
        Dim started As DateTime = DateTime.Now
        Using app As New Program()
            Click(Program.WaitForBrowser(), "BtnPrint")
            ' Polls up to 100 times with 200 ms pauses, about 20 seconds plus the pdftotext runs,
            ' since the job may land after the click returns.
            For i As Integer = 1 To 100
                For Each printed As String In Directory.GetFiles(folder).Where(Function(pdf) File.GetLastWriteTime(pdf) >= started)
                    ' The "-" argument makes pdftotext write the text to standard output, which is
                    ' read below.
                    Dim pdftotext As New ProcessStartInfo("pdftotext", """" & printed & """ -")
                    pdftotext.UseShellExecute = False
                    pdftotext.RedirectStandardOutput = True
                    If Process.Start(pdftotext).StandardOutput.ReadToEnd().Contains("Welcome to FoodSearch.") Then Return
                Next
                Thread.Sleep(200)
            Next
        End Using
        Assert.Fail("No PDF holds the home page")
    End Sub

    <Fact>
    Public Sub About_OpensModalOverBrowserUntilOk()
        Using app As New Program()
            Dim browser As Browser = Program.WaitForBrowser()
            ' The click returns only when the dialog closes.
            browser.BeginInvoke(New MethodInvoker(Sub() CType(browser.Controls("BtnAbout"), IButtonControl).PerformClick()))
            ' The dialog counts as shown once its title label is filled, that is, once its Load
            ' handler has run.
            Dim about As FrmAbout = Program.WaitFor(Of FrmAbout)(Function(shown) shown.Controls("lblTitle").Text <> "")
            ' The checks run on the dialog's thread; a failed assert there is rethrown from Invoke
            ' into the test.
            about.Invoke(New MethodInvoker(Sub()
                                               Assert.True(about.Modal)
                                               Assert.Same(browser, about.Owner)
                                               Assert.Equal("FoodSearch", about.Controls("lblTitle").Text)
                                           End Sub))
            Click(about, "BtnOK")
            ' Waits up to 50 times 100 ms, five seconds, for the dialog to be disposed after OK.
            For i As Integer = 1 To 50
                If about.IsDisposed Then Exit For
                Thread.Sleep(100)
            Next
            Assert.True(about.IsDisposed)
            Assert.True(browser.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Buttons_TextIsBlackOnlyWhileHovered()
        Using app As New Program()
            Dim browser As Browser = Program.WaitForBrowser()
            ' The protected handlers are reached by reflection; calling them through Control still
            ' runs any override and raises MouseHover and MouseLeave as a real mouse would.
            Dim hover As MethodInfo = GetType(Control).GetMethod("OnMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim leave As MethodInfo = GetType(Control).GetMethod("OnMouseLeave", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each name As String In New String() {"BtnBack", "BtnForward", "BtnPrint", "BtnAbout", "BtnExit"}
                Dim button As Control = browser.Controls(name)
                browser.Invoke(New MethodInvoker(Sub() hover.Invoke(button, New Object() {EventArgs.Empty})))
                Assert.Equal(Color.Black, button.ForeColor)
                browser.Invoke(New MethodInvoker(Sub() leave.Invoke(button, New Object() {EventArgs.Empty})))
                Assert.Equal(Color.White, button.ForeColor)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExitAndClosingWindow_EachStopServerAndEndProgram()
        Dim endings As Action(Of Browser)() = {Sub(browser) Click(browser, "BtnExit"), _
                                               Sub(browser) browser.Invoke(New MethodInvoker(AddressOf browser.Close))}
        For Each ending As Action(Of Browser) In endings
            ' No Using here: each ending must stop the program itself, and the next pass starts a
            ' fresh one.
            Dim app As New Program()
            Dim browser As Browser = Program.WaitForBrowser()
            Dim port As Integer = Program.PortOf(browser)
            ending(browser)
            Assert.True(app.Ended())
            Assert.True(Program.IsFree(port))
        Next
    End Sub

    ' Clicks the named button on the form's own thread, as a user would.
    Private Sub Click(ByVal form As Form, ByVal name As String)
        ' Because Invoke waits for the handler, this helper suits only clicks that return; the
        ' About test queues its click instead.
        form.Invoke(New MethodInvoker(Sub() CType(form.Controls(name), IButtonControl).PerformClick()))
    End Sub

End Class
