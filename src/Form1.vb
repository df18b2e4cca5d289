Imports ValidatorVbDotNetV1.com.mimer.sqlvalidator
Imports Scripting

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These live for the whole form, so one session serves every submit until it is dropped.
    ''' </summary>
    Dim processQuery As New ValidateSQL99Service
    Dim queryResult As New ValidatorResult
    Dim ourSession As New SessionData

    Dim fso As New FileSystemObject
    Dim strFile As Scripting.TextStream

    ' File-open variables
    Dim intStandard As Integer
    Dim strStandard As String
    Dim intBoxHeight As Integer
    Dim strResult As String
    Dim strUserName As String
    Dim strPassword As String
    Dim strCallingProgram As String
    Dim strCallingProgramVersion As String
    Dim strTargetDbms As String
    Dim strTargetDbmsVersion As String
    Dim strConnectionTechnology As String
    Dim strConnectionTechnologyVersion As String
    Dim intInteractive As Integer
    Dim tempPath As String
    Dim strFileName, strFilePath As String
    ''' <summary>
    ''' True only while ourSession holds a session opened with the current user name.
    ''' </summary>
    Dim sessioninit As Boolean
    'Variables used to form unique name for temp file on the client
    Dim dtNow As Date
    'Form1_Load
    '
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start with a blank output window.
        valoutput2.Navigate("about:blank")
        ' Until the connection works, initialize sessioninit to false...
        sessioninit = False

        ' File handling stuff
        tempPath = System.IO.Path.GetTempPath 'Get the path of the client's temp directory
        ' The report file name is built from the load time, for example day 3, 14:05:09.027
        ' gives "3145927ValidatorResult.html".
        dtNow = Now 'Get date and time...
        ' ... and use it for the unique result file name
        strFileName = dtNow.Day.ToString + _
                      dtNow.Hour.ToString + _
                      dtNow.Minute.ToString + _
                      dtNow.Second.ToString + _
                      dtNow.Millisecond.ToString + _
                      "ValidatorResult.html"
        ' GetTempPath returns a path ending in a separator, so plain concatenation gives a
        ' full file path.
        strFilePath = tempPath + strFileName 'Make absolute path name
        ' Before we go... put the focus in the write place
        inputsql.[Select]() ' Put the cursor in input field
    End Sub
    '
    'Form1_Closing
    '
    Private Sub Form1_Closing(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Delete the temp file when application closes,
        If fso.FileExists(strFilePath) Then
            ' True forces deletion even if the file is read-only.
            fso.DeleteFile(strFilePath, True)
        End If
    End Sub
    '
    ' opensess
    '
    ' Function for opening (again) if necessary
    '
    Private Sub opensess()
        strUserName = usernamef.Text
        strPassword = passwdf.Text
        strCallingProgram = "Mimer SQL Validator DotNet"
        strCallingProgramVersion = "V1"
        strTargetDbms = "N/A"
        strTargetDbmsVersion = "N/A"
        strConnectionTechnology = "N/A"
        strConnectionTechnologyVersion = "N/A"
        ' The service accepts only 0 or 1 here.
        intInteractive = 1 ' Just needs a number 0 or 1

        ' sessioninit is set only after openSession returns. If it throws, the flag stays
        ' False and the next submit tries to open a session again.
        ourSession = processQuery.openSession(strUserName, strPassword, _
                                              strCallingProgram, strCallingProgramVersion, _
                                              strTargetDbms, strTargetDbmsVersion, _
                                              strConnectionTechnology, strConnectionTechnologyVersion, _
                                              intInteractive)
        sessioninit = True
        ' The password stays locked while a session is live. Editing the user name clears
        ' sessioninit and unlocks it again.
        passwdf.Enabled = False
    End Sub
    '
    'usernamef_TextChanged
    '
    Private Sub usernamef_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usernamef.TextChanged
        ' When the username is set to 'anonymous' disable the password field
        ' for post-logon access.
        ' Start by assuming we'll need a new connection...
        sessioninit = False
        ' ... then compare...
        If Me.usernamef.Text <> "anonymous" Then
            ' Any name other than "anonymous" needs a password typed by the user.
            passwdf.Enabled = True
            passwdf.Text = ""
        Else
            passwdf.Enabled = False
            ' Anonymous login sends "anonymous" as the password too.
            passwdf.Text = "anonymous"
        End If
    End Sub
    '
    'query_Submit
    '
    Private Sub query_Submit()
        Dim processException As Exception
        Dim webException As Exception
        ' The browser loads the report from this file on disk. Every path below must append
        ' the closing tags and close the file before calling Navigate.
        strFile = fso.CreateTextFile(strFilePath) ' Open or create file
        strResult = "<html><head></head><body topmargin=""3"" leftmargin=""3""><p><span style=""font-size: 8.25pt; font-family: Arial""> "

        ' Check wether you are logged in.
        If sessioninit = False Then ' If not...
            Try 'Try to open session
                Call opensess()
            Catch webException
                ' Named users see the service's own error text. Anonymous users get a fixed
                ' message.
                If strUserName <> "anonymous" Then
                    strResult &= webException.Message
                Else
                    strResult &= "Connection to Validator web service could not be established."
                End If
                strResult &= "</span></p></body></html>"
                strFile.Write(strResult) 'Write the new result ...
                strFile.Close() ' close the result file for writing...
                ' display it in browser...
                valoutput2.Navigate(strFilePath)
                StatusBar1.Text = "" ' and put the standard in status bar...
                ' Skips validation entirely. sessioninit is still False, so the next submit
                ' retries the login.
                Exit Sub
            End Try
        End If

        ' If we get here, processQuery and ourSession are ok...
        Try
            ' Now set the web service location to the one the session returns...
            processQuery.Url = ourSession.target.ToString() + "/SQL99Validator"
            ' The session id and key come from openSession. The report is requested as html
            ' because it is shown in the browser.
            queryResult = processQuery.validateSQL(ourSession.sessionId, ourSession.sessionKey, inputsql.Text, "html")
            strResult &= queryResult.data.ToString & " </span></p></body></html>"
            strFile.Write(strResult) 'Write the new result ...
            strFile.Close() ' close the result file for writing...
            ' display it in browser...
            valoutput2.Navigate(strFilePath)
            ' ... and put the standard in status bar.
            intStandard = queryResult.standard
            strStandard = "Your statement is "
            ' The service reports 0, 1 or 2. Any other value leaves the status bar empty.
            Select Case intStandard
                Case 0
                    strStandard &= "not Core SQL-99 conformant"
                Case 1
                    strStandard &= "Core SQL-99 conformant"
                Case 2
                    strStandard &= "Core SQL-99 conformant with extensions"
                Case Else
                    strStandard = ""
            End Select

            StatusBar1.Text = strStandard ' and put the standard in status bar...

        Catch processException
            strResult &= "Validator web service could not process your SQL query.<br/>" + _
            "Error message:<br/>" + processException.Message + " </span></p></body></html>"
            strFile.Write(strResult) ' Write the error result ...
            strFile.Close() ' close the result file for writing...
            valoutput2.Navigate(strFilePath) ' display it in browser... 
            StatusBar1.Text = "" ' and clean the status-bar...
            ' Any validation failure drops the session, so the next submit logs in again.
            sessioninit = False ' This means that we must open a new session...
        End Try
    End Sub
    '
    'cmdvalidate_Click
    '
    Private Sub cmdvalidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdvalidate.Click
        ' The button and the F5 menu item share this path.
        Call query_Submit()
    End Sub
    '
    'mnuvalidate_Click
    '
    Private Sub mnuvalidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvalidate.Click
        Call query_Submit()
    End Sub
    '
    'cmdreset_Click
    '
    Private Sub cmdreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreset.Click
        ' Reset clears only the display. The session and the report file are kept.
        StatusBar1.Text = "" ' clean statusbar
        inputsql.Text = "" ' Clean input window
        valoutput2.Navigate("about:blank") ' clean output window
    End Sub
    '
    'Form1_Resize
    '
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' This makes the sql-input and the validator-output
        ' resizeable along with the window.
        intBoxHeight = CInt((Me.Height - 104) / 2)
        ' Half of the form height minus 104 pixels of fixed space. At the 456-pixel minimum
        ' height this gives (456 - 104) / 2 = 176, which matches the designer height of both
        ' boxes. CInt rounds halves to even, so 457 also gives 176.
        inputsql.Height = intBoxHeight ' Half the screen
        valoutput2.Height = intBoxHeight ' Half the screen
        ' The input box starts at y = 24, so the output starts right below it: 176 + 24 = 200,
        ' as in the designer layout.
        valoutput2.Top = intBoxHeight + 24
        Label3.Top = valoutput2.Top
        ' At the 624-pixel minimum width, 624 - 104 = 520, the designer width of both boxes.
        inputsql.Width = Me.Width - 104
        valoutput2.Width = inputsql.Width
    End Sub
    '
    'mnuabout_Click
    '
    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click
        MessageBox.Show("The sqlvalidator was written by Alex Sample." & ControlChars.CrLf & _
                        "The webservice package was designed and implemented by Sam Example, Robin Example" & ControlChars.CrLf & _
                        "All at Upright Database Technology" & ControlChars.CrLf & _
                        "This client was coded by Chris Sample, chris.sample@mail.example", _
                        "About the validator", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    '
    'mnuhelp_Click
    '
    Private Sub mnuhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuhelp.Click
        MessageBox.Show("Designed to validate a single SQL statement against the SQL99 ISO standard." & ControlChars.CrLf & _
                        "Login not necessary - just insert SQL and hit Validate!" & ControlChars.CrLf & _
                        "Reset button erases input completely before entering new query." & ControlChars.CrLf & _
                        "Cut & Paste capability - use it to simplify your work!" & ControlChars.CrLf & _
                        "Click Error to see description/suggestion for correcting non-standard statement.", _
                        "Using the Validator", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    '
    'mnumimersql_Click
    '
    Private Sub mnumimersql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumimersql.Click
        System.Diagnostics.Process.Start("http://www.mimer.com")
    End Sub
    '
    'mnuupright_Click
    '
    Private Sub mnuupright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuupright.Click
        System.Diagnostics.Process.Start("http://www.upright.se")
    End Sub
    '
    'mnuvaldator_Click
    '
    Private Sub mnuvaldator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvaldator.Click
        System.Diagnostics.Process.Start("http://developer.mimer.com/validator")
    End Sub
End Class 'Form1
