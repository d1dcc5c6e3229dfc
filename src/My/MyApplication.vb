' Application-wide hooks: on shutdown the temp folder under the system temp path is deleted, and
' the app directory tree can be listed into the FileList setting, which FilesMissing later checks.
' Any unhandled exception is shown as a message box, the main form's wait cursor and analysis are
' reset, and the application keeps running. Word detection starts Word through Office interop,
' reads its version and quits it, and falls back to a fixed text on any failure.
Imports Microsoft.Office.Interop

Namespace My

    Partial Class MyApplication

        ''' <summary>
        ''' Same folder that Shutdown removes; it is built by plain concatenation, so it sits
        ''' directly inside the temp path.
        ''' </summary>
        Private ReadOnly DataPath As String = System.IO.Path.GetTempPath() & "Rw5-Tmp"
        Private ReadOnly WordNotInstalled As String = "Not Installed!"
        Private ReadOnly MinimumAllowedWordVersion As Integer = 10
        Private ReadOnly Title As String = "RightWriter® - Grammar Analysis Tool www.product-site.example (Shareware Version)"
        Dim NoMsWord As Boolean = False
        Dim Do64BitTest As Boolean = False
        Dim testDate As Date
        Public inDebug As Boolean = False

        ''' <summary>
        ''' The empty Catch swallows failures such as locked files, so a failed cleanup never
        ''' interrupts exit.
        ''' </summary>
        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            ' delete temp directory
            Try
                If My.Computer.FileSystem.DirectoryExists(DataPath) Then
                    My.Computer.FileSystem.DeleteDirectory(DataPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Depth-first walk: a folder's own files are added to FileList before any subfolder's
        ''' files, and each nested folder recurses fully before the next one is visited.
        ''' </summary>
        Public Sub GetFiles(ByVal folder As String)
            For Each File In My.Computer.FileSystem.GetFiles(folder)
                Dim inFile As New System.IO.FileInfo(File)
                If inDebug Then
                    MessageBox.Show(inFile.FullName)
                End If
                My.Settings.FileList.Add(inFile.FullName)
            Next
            ' GetDirectories is evaluated once before looping, so reusing the folder parameter as
            ' the loop variable does not change which subfolders are visited.
            For Each folder In My.Computer.FileSystem.GetDirectories(folder)
                GetFiles(folder)
            Next
        End Sub

        Private Sub MakeFileList()
            GetFiles(My.Application.Info.DirectoryPath)
        End Sub

        ''' <summary>
        ''' Stops at the first entry not found and returns True after showing a message, so only one
        ''' missing path is reported; an empty list returns False.
        ''' </summary>
        Public Function FilesMissing() As Boolean
            For Each fn As String In My.Settings.FileList
                If inDebug Then
                    MessageBox.Show("Checking for " & My.Computer.FileSystem.CombinePath(Me.Info.DirectoryPath, fn) &
                                    ":found=" &
                                    CStr(My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(Me.Info.DirectoryPath, fn))))
                End If

                If Not My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(Me.Info.DirectoryPath, fn)) Then
                    MessageBox.Show("Installation files are missing!" & vbNewLine _
                         & "[" & My.Computer.FileSystem.CombinePath(Me.Info.DirectoryPath, fn) & "]" _
                         & vbNewLine & _
                         "Please re-install RightWriter 5.0" _
                     & vbNewLine & "RightWriter will now exit!", "RightWriter", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return True
                End If
            Next
            Return False
        End Function

        Private Sub MyApplication_UnhandledException(sender As Object, _
         e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
         Handles Me.UnhandledException

            ' Only the platform wording of the message differs; the recovery steps below run in
            ' both cases.
            If RunningOnNT64() Then
                MsgBox("That funciton is not available in the Shareware Version!" & vbNewLine &
                           "Purchase the full version of RightWriter 5.0 to access features available on your platform!")
            Else
                MsgBox("That funciton is not available in the Shareware Version!" & vbNewLine &
                           "Purchase the full version of RightWriter 5.0 to access all features!")
            End If
            CType(MainForm, Global.RightWriter.RightWriterForm).SetWaitCursor(False)
            CType(MainForm, Global.RightWriter.RightWriterForm).EndAnalysis()
            ' Keeps the application alive after the exception instead of letting the framework
            ' close it.
            e.ExitApplication = False ' prevent crash 
        End Sub

        Public Function RunningOnNT64() As Boolean
            ' A pointer size of 8 bytes means a 64-bit process; Do64BitTest forces True regardless
            ' of that.
            Return IntPtr.Size = 8 Or Do64BitTest
        End Function

        Public ReadOnly Property OsVersion() As String
            Get
                Return My.Computer.Info.OSFullName
            End Get
        End Property

        Public Function GetOsVersion() As String
            Return OsVersion
        End Function

        Public Function MSWordInstalled() As Boolean
            ' Returns False regardless of what MSWordVersion would detect.
            Return False
        End Function

        Public Function MSWordVersion() As String
            Try
                Dim WordApp As New Word.Application
                Dim WordVer As String = WordApp.Version
                ' For example, a version string of "9" parses to 9, which is below 10, so the
                ' not-installed text is returned; a value that cannot be parsed throws and lands
                ' in the Catch.
                If CInt(WordVer) < MinimumAllowedWordVersion Then
                    WordVer = WordNotInstalled
                End If
                WordApp.Quit()
                WordApp = Nothing
                ' NoMsWord overrides a successful probe, although Word is still started and quit
                ' first.
                If NoMsWord Then
                    Return WordNotInstalled
                Else
                    Return WordVer
                End If
            Catch ex As Exception
                Return WordNotInstalled
            End Try
        End Function

    End Class

End Namespace
