Namespace Utility

    Public Class TProcess
        Inherits Process
        Public Shared Sub KillProcess(ByVal method As String, ByVal str As String)
            ' Errors are swallowed, so a process whose title or name can't be read, or that can't
            ' be killed, fails silently.
            On Error Resume Next
            If Len(str.Trim()) = 0 Then Exit Sub

            Dim procs As Process() = Process.GetProcesses

            For Each p As Process In procs

                ' Only the first match dies. "T" needs an exact, case-sensitive title; "N" ignores
                ' case; other methods kill nothing.
                If str = p.MainWindowTitle And method = "T" Then
                    p.Kill()
                    Exit For

                ElseIf str.ToLower = p.ProcessName.ToLower And method = "N" Then
                    p.Kill()
                    Exit For

                End If
            Next
        End Sub

    End Class

End Namespace

Namespace Net.Mail

    ''' <summary>
    ''' Determines which protocols will be used when negotiating
    ''' a secure connection.
    ''' </summary>
    Public Enum SecureProtocol As Byte
        ''' <summary>
        ''' Do not use any PCT, SSL or TLS.
        ''' </summary>
        None = 0

        ''' <summary>
        ''' Use secure sockets layer (SSL) when negotiating a secure
        ''' connection.
        ''' </summary>
        SSL = 1

        ''' <summary>
        ''' Use transport layer security (TLS) when negotiating a secure
        ''' connection.
        ''' </summary>
        TLS = 2
    End Enum

End Namespace
