Option Compare Text
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Class MyApplication

        Public Sub Me_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            '****************************************************************
            'The user is trying to open this app: (click on .CUE or .PES file)
            'The app is already open, so reload a different file
            '****************************************************************
            Dim mCmdLine As String
            mCmdLine = ""
            ' Arguments are rejoined with spaces so a path split at its spaces becomes whole
            ' again. Several files passed together become one string and fail the existence check.
            For Each Instruction In e.CommandLine
                mCmdLine = mCmdLine & Instruction & " "
            Next

            mCmdLine = mCmdLine.Trim

            ' A missing file or any other extension is ignored.
            If FileExists(mCmdLine) Then
                If ExtentionOnly(mCmdLine.ToUpper) = ".CUE" Then
                    frmMain.MymnuOpenCue(mCmdLine)
                ElseIf ExtentionOnly(mCmdLine.ToUpper) = ".PES" Then
                    frmMain.MymnuUnpackSuitcase_Click(mCmdLine)
                End If
            End If

        End Sub

    End Class

End Namespace
