' Entry point that shows frmMain modally only when the current Windows user belongs to the local
' Administrators group, and otherwise shows a message box.
Option Strict Off
Option Explicit On

Imports System.Security.Principal

Module account

    Sub main()

        If isPGAdmin() Then
            Dim fMain As New frmMain
            fMain.ShowDialog()
        Else
            MsgBox("To generate reports, you must be logged into the computer as an administrator.")
        End If

    End Sub

    Function isPGAdmin() As Boolean

        Dim allowedGroup As String = "BUILTIN\Administrators"
        Dim windowsIdentity As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim windowsPrincipal As New WindowsPrincipal(windowsIdentity)
        ' The role is tested against the identity of the running process.
        isPGAdmin = windowsPrincipal.IsInRole(allowedGroup)

    End Function

End Module
