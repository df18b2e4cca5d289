Imports ValidatorService
Imports ValidatorVbDotNetV1

' Each test drives a Form1 shown as the program shows it. The client keeps its fixed service URL;
' the proxy setting sends its requests to a free loopback port, where a test may start the
' validation stand-in.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly port As Integer = FreePort()
    Private ReadOnly form As Form1
    Private service As ValidatorStandIn

    Public Sub New()
        ' DefaultWebProxy is shared by the whole process, so each new test instance redirects the
        ' client to its own port and replaces the previous test's setting.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        form = New Form1
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        If service IsNot Nothing Then service.Stop()
    End Sub

    Private Shared Function FreePort() As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ' Types the statement, clicks Validate and returns what the output pane shows.
    Private Function Validate(ByVal sql As String) As String
        form.inputsql.Text = sql
        form.cmdvalidate.PerformClick()
        ' The result is read straight from the pane after PerformClick returns.
        Return form.valoutput2.Text
    End Function

    <Fact>
    Public Sub StartsWithBlankOutput()
        Assert.True(form.Visible)
        Assert.NotNull(form.Icon)
        Assert.Equal("", form.valoutput2.Text)
    End Sub

    <Fact>
    Public Sub ResetClearsStatusInputAndOutput()
        Validate("SELECT 1")
        form.StatusBar1.Text = "Your statement is Core SQL-99 conformant"
        form.cmdreset.PerformClick()
        Assert.Equal("", form.StatusBar1.Text)
        Assert.Equal("", form.inputsql.Text)
        Assert.Equal("", form.valoutput2.Text)
    End Sub

    <Fact>
    Public Sub BoxesFollowResize()
        form.Size = New Drawing.Size(700, 521)
        ' (521 - 104) / 2 = 208.5, which CInt rounds to the even 208.
        Assert.Equal(208, form.inputsql.Height)
        Assert.Equal(208, form.valoutput2.Height)
        ' The output box and its label must move together to the same top.
        Assert.Equal(232, form.valoutput2.Top)
        Assert.Equal(232, form.Label3.Top)
        Assert.Equal(596, form.inputsql.Width)
        Assert.Equal(596, form.valoutput2.Width)
    End Sub

    <Fact>
    Public Sub ClosingDeletesReportFile()
        Dim before As String() = Directory.GetFiles(Path.GetTempPath(), "*ValidatorResult.html")
        Validate("SELECT 1")
        Dim report As String = Directory.GetFiles(Path.GetTempPath(), "*ValidatorResult.html").Except(before).Single()
        form.Close()
        Assert.False(File.Exists(report))
    End Sub

    <Fact>
    Public Sub AnonymousValidatesByButtonAndMenu()
        service = New ValidatorStandIn(port)
        Assert.Contains("SELECT a FROM t WHERE a < 3", Validate("SELECT a FROM t WHERE a < 3"))
        Assert.Equal("Your statement is Core SQL-99 conformant", form.StatusBar1.Text)
        form.inputsql.Text = "delete from t"
        form.mnuvalidate.PerformClick()
        Assert.Contains("delete from t", form.valoutput2.Text)
        Assert.Equal("Your statement is Core SQL-99 conformant", form.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub StatusBarShowsOtherLevels()
        service = New ValidatorStandIn(port)
        Validate("SHOW TABLES")
        Assert.Equal("Your statement is not Core SQL-99 conformant", form.StatusBar1.Text)
        ' "FULL" is one of the extensions, so the level is 2.
        Validate("select a from t full join u on t.a = u.a")
        Assert.Equal("Your statement is Core SQL-99 conformant with extensions", form.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub NamedUserNeedsPassword()
        service = New ValidatorStandIn(port)
        form.usernamef.Text = "alice"
        Assert.True(form.passwdf.Enabled)
        Assert.Equal("", form.passwdf.Text)
        Assert.Contains("alice gave no password", Validate("SELECT 1"))
        Assert.Equal("", form.StatusBar1.Text)
        Assert.True(form.passwdf.Enabled)
        form.passwdf.Text = "secret"
        Assert.Contains("SELECT 2", Validate("SELECT 2"))
        Assert.Equal("Your statement is Core SQL-99 conformant", form.StatusBar1.Text)
        ' After a successful login the password box must be locked.
        Assert.False(form.passwdf.Enabled)
    End Sub

    <Fact>
    Public Sub ErrorsAreShownAndNextSubmitLogsInAgain()
        ' Nothing listens on the port yet, so the request fails before any SOAP exchange.
        Assert.Equal("Connection to Validator web service could not be established.", Validate("SELECT 1"))
        service = New ValidatorStandIn(port)
        Validate("SELECT 1")
        service.Stop()
        service = New ValidatorStandIn(port)
        Dim output As String = Validate("SELECT 2")
        Assert.StartsWith("Validator web service could not process your SQL query.", output)
        Assert.Contains("Unknown session 1.", output)
        Assert.Equal("", form.StatusBar1.Text)
        ' After the fault the form must open a new session rather than reuse the old one; it gets
        ' id 1 again, with a new key.
        Assert.Contains("SELECT 3", Validate("SELECT 3"))
        Assert.Equal("Your statement is Core SQL-99 conformant", form.StatusBar1.Text)
    End Sub
End Class
