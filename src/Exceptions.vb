' Builds a plain-text error report for an exception and shows it in a modal FormExceptions dialog,
' and can also write it to the application log. Handle gathers the version with its edition
' suffix, the date, OS details, memory figures and culture settings. It then trims file paths out
' of the stack trace before it assembles the report. GetInnerException adds a numbered block for
' each of up to ten nested inner exceptions. GetWin10Version turns the OS build number into a
' short label for the report.
Imports System.Globalization
Imports System.Text

Imports Microsoft.VisualBasic.Logging

Friend Module Exceptions


    Public Sub Handle(ByVal ex As Exception)
        ' A Nothing exception returns at once, so no report, log entry or dialog is produced.
        If ex Is Nothing Then Exit Sub

        Dim productVersion As String = String.Format(CultureInfo.CurrentCulture, "v.{0}.{1}.{2}.{3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        ' The edition flags are checked in this order, and only the first one that is set adds a
        ' suffix. With none set, the version stays bare, e.g. "v.1.2.3.4".
        If MyGlobalVariables.MultipleChoice Then
            productVersion += " (Multiple Choice)"
        ElseIf MyGlobalVariables.Evaluation Then
            productVersion += " (Evaluation)"
        ElseIf MyGlobalVariables.Starter Then
            productVersion += " (Starter)"
        ElseIf MyGlobalVariables.Basic Then
            productVersion += " (Basic)"
        ElseIf MyGlobalVariables.Professional Then
            productVersion += " (Professional)"
        End If
        Dim productName As String = My.Application.Info.ProductName
        Dim dateString As String = Date.Today.ToLongDateString
        Dim OS As String = String.Empty
        Dim OSVersion As String = String.Empty
        Dim OSBuild As String = String.Empty
        ' Only AccessViolationException is caught here. In that case both OS fields hold that
        ' exception's name instead of real values, and OSBuild stays empty.
        Try
            OS = My.Computer.Info.OSFullName
            OSVersion = My.Computer.Info.OSVersion
            OSBuild = GetWin10Version()

        Catch ax As AccessViolationException
            OS = "AccessViolationException"
            OSVersion = "AccessViolationException"
        End Try

        ' A negative usage value is clamped to 0 before it is added to the available physical
        ' memory. The AVAILABLE MEMORY line therefore reports the sum of the two figures.
        Dim percentageUsed As Integer = ImageUtilities.GetMemoryUsage()
        If percentageUsed < 0 Then
            percentageUsed = 0
        End If
        Dim Physical As Integer = ImageUtilities.GetAvailablePhysicalMemory()
        Dim totalAvailable As String = CStr(CInt(Physical + percentageUsed)) & "MB"
        Dim totalPhysical As String = CStr(ImageUtilities.GetTotalPhysicalMemory()) & "MB"

        Dim Region As String = CultureInfo.CurrentCulture.EnglishName

        Dim Separator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim traceText As String = String.Empty
        ' If reading the trace fails, the placeholder text goes through the same trimming loop. It
        ' has no backslash or colon, so it is appended whole.
        Try
            traceText = ex.StackTrace
        Catch ax As AccessViolationException
            traceText = "AccessViolationException"
        End Try
        Dim builder As New StringBuilder()
        ' An empty trace skips the loop and leaves the STACK line blank.
        If traceText <> String.Empty Then
            Dim count As Integer
            Try
                Do
                    Dim slashIndex As Integer = traceText.IndexOf("\", StringComparison.OrdinalIgnoreCase)
                    If slashIndex <> -1 Then
                        ' Remove the BIN\Debug\ part of things.
                        builder.Append(traceText.Substring(0, slashIndex - 2))
                        ' This is the same as Substring(slashIndex), so the remaining text now
                        ' starts at the backslash.
                        traceText = traceText.Substring(slashIndex, traceText.Length - slashIndex)
                    End If
                    ' Jumping to the next colon drops the directory and file name. With several
                    ' frames, the remainder still holds the next frame's path, so the loop goes
                    ' round again and appends the text up to that frame's drive letter.
                    Dim colonIndex As Integer = traceText.IndexOf(":", StringComparison.OrdinalIgnoreCase)
                    If colonIndex <> -1 Then
                        traceText = traceText.Substring(colonIndex, traceText.Length - colonIndex)
                    End If
                    ' The tail is appended only once no backslash remains, which happens after the
                    ' last file reference.
                    If traceText.IndexOfAny("\") = -1 Then
                        builder.Append(traceText)
                    End If

                    ' The counter ends the loop after 100 passes, whatever text remains.
                    count += 1
                    If count = 100 Then
                        Exit Do
                    End If
                Loop While traceText.IndexOfAny("\") > 0
            Catch anx As ArgumentNullException
                ' Just dump the entire trace in the hopes of a newline triggering a wordwrap :)
                builder.Length = 0
                builder.Append(ex.StackTrace)
            Catch axoobex As ArgumentOutOfRangeException
                ' A backslash at index 0 or 1 makes the Substring length negative and lands here.
                ' The partial output is discarded and the untouched trace is used instead.
                builder.Length = 0
                builder.Append(ex.StackTrace)
            End Try
        End If
        ' The title is formatted with the invariant culture, while the version string above uses
        ' the current culture.
        Dim errorTitle As String = String.Format(CultureInfo.InvariantCulture, "{0}: {1}", ex.GetType(), ex.Message)
        Dim errorReportToLog As String = "EXCEPTION: " + ex.GetType().ToString() + ": " + vbCrLf +
                                                "DESCRIPTION: " + ex.Message + vbCrLf +
                                                "APPLICATION:  " + productName + " " + productVersion + vbCrLf +
                                                "DATE:  " + dateString + vbCrLf +
            "OPERATING SYSTEM:  " + OS + vbCrLf +
            "TOTAL MEMORY:  " + totalPhysical + vbCrLf +
            "AVAILABLE MEMORY:  " + totalAvailable + vbCrLf +
                                                "VERSION:  " + OSVersion + vbCrLf +
                                                 "WIN 10 VERSION:  " + OSBuild + vbCrLf +
                                                    "REGION:  " + Region + vbCrLf +
            "DECIMAL SEPARATOR:  " + Separator + vbCrLf +
                                                    "SOURCE:  " + ex.Source + vbCrLf +
                                                     "STACK: " + builder.ToString() + vbCrLf + vbCrLf
        Dim innerException As String = String.Empty
        ' Inner exception blocks are appended after the main report only when at least one inner
        ' exception exists.
        If ex.InnerException Is Nothing = False Then
            innerException = GetInnerException(ex)

        End If
        If innerException <> String.Empty Then
            errorReportToLog += innerException
        End If

        ' Writing to the log depends on DoLogging, but the dialog is shown either way.
        If MyGlobalVariables.DoLogging Then My.Application.Log.WriteEntry("Exception" + errorReportToLog + vbCrLf, TraceEventType.Information)

        ' The dialog is owned by RadFormWorkspace and disposed after it closes, so Handle does not
        ' return until the user dismisses it.
        Using dialog As FormExceptions = New FormExceptions()
            dialog.ErrorApp = "Schoolhouse Test " + productVersion
            dialog.ErrorTitle = errorTitle
            dialog.ErrorReport = errorReportToLog
            dialog.ShowDialog(RadFormWorkspace)
        End Using

    End Sub

    ''' <summary>
    ''' Returns an empty string if there is no inner exception, or if reading its trace throws
    ''' AccessViolationException. Otherwise it applies the same path-trimming loop as Handle, but
    ''' only to the first inner exception's trace.
    ''' </summary>
    Private Function GetInnerException(ByVal ex As Exception) As String
        Dim indexer As Integer

        Dim traceText As String = String.Empty
        Try
            If ex.InnerException Is Nothing = False Then
                traceText = ex.InnerException.StackTrace
            Else
                Return String.Empty
            End If
        Catch ax As AccessViolationException
            Return String.Empty
        End Try
        Dim builder As New StringBuilder()
        If traceText <> String.Empty Then
            Dim count As Integer
            Try
                Do
                    Dim slashIndex As Integer = traceText.IndexOf("\", StringComparison.OrdinalIgnoreCase)
                    If slashIndex <> -1 Then
                        ' Remove the BIN\Debug\ part of things.
                        builder.Append(traceText.Substring(0, slashIndex - 2))
                        traceText = traceText.Substring(slashIndex, traceText.Length - slashIndex)
                    End If
                    Dim colonIndex As Integer = traceText.IndexOf(":", StringComparison.OrdinalIgnoreCase)
                    If colonIndex <> -1 Then
                        traceText = traceText.Substring(colonIndex, traceText.Length - colonIndex)
                    End If
                    If traceText.IndexOfAny("\") = -1 Then
                        builder.Append(traceText)
                    End If

                    count += 1
                    If count = 100 Then
                        Exit Do
                    End If
                Loop While traceText.IndexOfAny("\") > 0
            Catch anx As ArgumentNullException
                ' Just dump the entire trace in the hopes of a newline triggering a wordwrap :)
                builder.Length = 0
                builder.Append(ex.InnerException.StackTrace)
            Catch axoobex As ArgumentOutOfRangeException
                builder.Length = 0
                builder.Append(ex.InnerException.StackTrace)
            End Try
        End If

        ' Inner exceptions.
        indexer = 0
        Dim innerEx As Exception = ex.InnerException
        Dim innerReport As String = String.Empty
        ' Limit is 10 inner exceptions.
        While innerEx IsNot Nothing
            indexer += 1
            innerReport = innerReport + String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION {0}: {1}{2}", CStr(indexer), innerEx.GetType(), vbCrLf)
            innerReport = innerReport + String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION MESSAGE: {0}{1}", innerEx.Message, vbCrLf)
            innerReport = innerReport + String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION SOURCE: {0}{1}", innerEx.Source, vbCrLf)
            ' Only the first block (indexer = 1) uses the trimmed trace, and deeper levels show
            ' their raw StackTrace. The repeated {1} ends every block with a blank line.
            innerReport = innerReport + String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION STACK: {0}{1}{1}", If(indexer = 1, builder.ToString(), innerEx.StackTrace), vbCrLf)
            innerEx = innerEx.InnerException
            ' The check comes after the block is written and the chain has advanced, so a deeper
            ' chain is cut off after the tenth block.
            If indexer = 10 Then Exit While
        End While
        Return innerReport
    End Function

    ''' <summary>
    ''' Looks up the running OS build number, as text, in a fixed table and returns the matching
    ''' short label. Any build not listed yields "unknown".
    ''' </summary>
    Private Function GetWin10Version() As String
        Dim OS As String = System.Environment.OSVersion.Version.Build.ToString()
        Select Case OS
            Case "10240"
                Return "1507"
            Case "10586"
                Return "1511"
            Case "14393"
                Return "1607"
            Case "15063"
                Return "1703"
            Case "16299"
                Return "1709"
            Case "17134"
                Return "1803"
            Case "17763"
                Return "1809"
            Case "18362"
                Return "1903"
            Case "18363"
                Return "1909"
            Case "19041"
                Return "2004"
            Case "19042"
                Return "20H2"
            Case Else
                Return "unknown"
        End Select


    End Function
End Module
