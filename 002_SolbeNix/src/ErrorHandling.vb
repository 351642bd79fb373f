Imports gardaLor

Module ErrorHandling
    '----- ErrorHandler -----
    'This module is responsible to exposing a common interface for handling errors that occured
    'in your application.  Once the error has been processed the application can decided how it
    'wants to handle it.

    'This allows you to centralize error handling for your application.  You application does not
    'have a chance of allow an error to go unhandled.

    'This module can show you it's old style dialog or it can make use of the common IErrorDialog
    'which is available in the "gardaLor" ErrorDialog control.  You decide which version
    'you want to use.  Making use of the IErrorDialog you can easily categorized your errors and
    'control the amount of information you are returning to the user.
    'Work with your UI support people to figure out what the best interface will be for your application.

    'How To:  Reporting an Error to This Error Handler
    'On Error GoTo Err_Handler
    '   The "Err_Handler" is simply label in the procedure using this error handler to branch to if an
    '   error occurs.
    '
    'HandleError (True, "Test", Err.Number, Err.Source, Err.Description)
    '   This is a call to this error handler
    '       - First parameter is a boolean that tells the error handler if this is top most level
    '         from where the error was reported to the error handler.  This information prevents
    '         your end users from seeing a bunch of dialog boxes with the same error information
    '         as the error was raised up the call stack.
    '       - The second parameter is simply a text string of the function or sub procedure name
    '         indicate from where the error is that is getting reported.
    '       - The Err object information needs to be given to the error handler
    '       - Version number indicates which style of dialog to show.

    'As a side note, when you call the HandleError module you are clearing all errors.  This is
    'done in on purpose to try and prevent dialogs from being repeated with same information.
    'Generally, you will always be ending the error handling routine by leaving the procedure raising
    'another error.  This method of handing errors is very powerful because the call stack is preserved
    'as you pass the error up between procedures.  This is called stair stepping the error of because
    'each procedure puts a step on the stair.  This is a great way to track down errors by having an
    'exact record of the call stack.  With good naming conventions it is very obvious where the error
    'is coming from.  In addition, this keeps the end user from being overwhelmed with messages of
    'very similar content especially with an application with many UI level procedures.

    Private pErrorLog As ErrorDialog = New ErrorDialog

    ''' <summary>
    ''' Set once a lower procedure has formatted the error and raised it upward; the top-level call
    ''' clears it.
    ''' </summary>
    Private bErrorReported As Boolean

    '---------------------------------------------------------------------
    'Description:    This procedure displays my version 2 error dialog.
    '
    'Passed:         SubName {string}:
    '                ErrDescription {string}:
    '
    'Returns:        Nothing
    '---------------------------------------------------------------------
    Private Sub DisplayVersion2Dialog(ByRef sProcedureName As String, ByRef sErrDescription As String)
        Beep()
		MsgBox("An error has occured in the application.   Record the call stack sequence" & vbCrLf & "and the description of the error." & vbCrLf & vbCrLf & "Error Call Stack Sequence " & vbCrLf & vbTab & sProcedureName & vbCrLf & sErrDescription, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Unexpected Program Error")
    End Sub

    '---------------------------------------------------------------------
    'Description:    This procedure takes information and does its magic on it.
    '
    'Passed:         SubName {string}:  Contains the name of the procedure
    '                ErrDescription {string}:
    '
    'Returns:        Nothing
    '---------------------------------------------------------------------
    Private Sub DisplayVersion3Dialog(ByRef sProcedureName As String, ByRef sErrDescription As String, ByRef parentHWND As Integer, ByRef raiseException As Boolean)
        Beep()
		MsgBox("An error has occured in the application.   Record the call stack sequence" & vbCrLf & "and the description of the error." & vbCrLf & vbCrLf & "Error Call Stack Sequence " & vbCrLf & vbTab & sProcedureName & vbCrLf & sErrDescription, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Unexpected Program Error")
    End Sub

    '---------------------------------------------------------------------
    'Description:    This procedure takes information and does its magic on it.
    '
    'Passed:         SubName {string}:  Contains the name of the procedure
    '                ErrDescription {string}:
    '
    'Returns:        Nothing
    '---------------------------------------------------------------------
    Private Sub DisplayVersion4Dialog(ByRef sProcedureName As String, ByRef sErrDescription As String, ByRef parentHWND As Integer)
		' Every version 4 report goes to this one module-wide dialog instance.
		pErrorLog.AppendErrorText("Record Call Stack Sequence - Bottom line is error line." & vbCrLf & vbCrLf & vbTab & sProcedureName & vbCrLf & sErrDescription)
        pErrorLog.Visible = True
    End Sub

    '---------------------------------------------------------------------
    'Description:    Primary Error Handling Procedure/
    '
    'Passed:         bTopProcedure {boolean}:  Indicates if this procedure generatde the error.  This
    '                  informations allows the error handler to tell when an error has been
    '                   reported to prevent an error from being reported more than once.
    '                SubName {string}:  Contains the name of the procedure
    '                ErrDescription {string}:
    '                Version {integer}:  Version indicates which style of dialog
    '                   that you want the error handler to use.
    '
    'Returns:        Nothing
    '---------------------------------------------------------------------
    Public Sub HandleError(ByVal bTopProcedure As Boolean, ByVal sProcedureName As String, ByVal lErrNumber As Integer, ByVal sErrSource As String, ByVal sErrDescription As String, Optional ByVal version As Integer = 1, Optional ByVal parentHWND As Integer = 0, Optional ByVal reserved1 As Object = 0, Optional ByVal reserved2 As Object = 0, Optional ByVal reserved3 As Object = 0)

        ' The pending error is cleared first; its number, source and description are already held
        ' in the arguments, so nothing is lost.
        Err.Clear()

        Dim raiseException As Boolean

        ' True only for the outermost procedure, which shows the error; every lower level passes
        ' it upward instead.
        If bTopProcedure = True Then
            ' The number and description are formatted only once, by the first procedure to
            ' report; higher levels get the already formatted text back inside the raised
            ' description.
            If Not bErrorReported Then
                ' For error 5 with description Bad this gives a line Error Number, a tab and 5, a
                ' line Description, a tab and Bad, then two line breaks.
                sErrDescription = vbCrLf & "Error Number " & vbCrLf & vbTab & lErrNumber & _
                                    vbCrLf & "Description" & vbCrLf & vbTab & sErrDescription & _
                                    vbCrLf & vbCrLf
            End If
            ' Reset here so that the next, unrelated error is formatted again.
            bErrorReported = False

            ' Versions 2, 3 and 4 each pick a dialog; the default of 1 and any other value fall
            ' through to the plain message box.
            If (version = 4) Then
                DisplayVersion4Dialog(sProcedureName, sErrDescription, parentHWND)
            ElseIf (version = 3) Then
                DisplayVersion3Dialog(sProcedureName, sErrDescription, parentHWND, raiseException)
                If raiseException Then
                    Err.Raise(lErrNumber, sErrSource, vbTab & sProcedureName & vbCrLf & sErrDescription)
                End If
            ElseIf (version = 2) Then
                DisplayVersion2Dialog(sProcedureName, sErrDescription)
            Else
                Beep()
				MsgBox("An error has occured in the application.   Record the call stack sequence" & vbCrLf & "and the description of the error." & vbCrLf & vbCrLf & "Error Call Stack Sequence " & vbCrLf & vbTab & sProcedureName & vbCrLf & sErrDescription, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Unexpected Program Error")
            End If
        Else
            If Not bErrorReported Then
                sErrDescription = vbCrLf & "Error Number " & vbCrLf & vbTab & lErrNumber & _
                                    vbCrLf & "Description" & vbCrLf & vbTab & sErrDescription & _
                                    vbCrLf & vbCrLf
            End If
            bErrorReported = True
            ' Each level puts a tab and its own procedure name in front, so the names build upward
            ' and the original error stays on the bottom line.
            Err.Raise(lErrNumber, sErrSource, vbTab & sProcedureName & vbCrLf & sErrDescription)
        End If
    End Sub

    Public Function GetErrorLineNumberString(ByVal lLineNumber As Integer) As String
        ' Zero means no line number is known, and the caller then gets the marker -9999; a line
        ' number of 42 gives Line : 42.
        If lLineNumber <> 0 Then
            GetErrorLineNumberString = "Line : " & lLineNumber
        Else
            GetErrorLineNumberString = "-9999"
        End If
    End Function
End Module
