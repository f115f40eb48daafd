' Stand-in for Internet Explorer's automation object ("InternetExplorer.Application"), which has no
' COM here. CreateObject("InternetExplorer.Application") finds the class below by its ProgId. It holds
' the members the set-up wizard calls (Visible, Navigate): Navigate on a visible window hands the
' address (a web page or a folder) to the desktop's opener, xdg-open; where there is none, it says so
' on standard error.
Imports System.Diagnostics
Imports System.Runtime.InteropServices

<ProgId("InternetExplorer.Application")>
Public Class InternetExplorer
    Public Property Visible As Boolean

    Public Sub Navigate(ByVal URL As String)
        If Not Visible Then Return
        Try
            Process.Start(New ProcessStartInfo("xdg-open", """" & URL & """") With {.UseShellExecute = False})
        Catch ex As ComponentModel.Win32Exception
            Console.Error.WriteLine("InternetExplorer stand-in: no xdg-open here to show " & URL)
        End Try
    End Sub
End Class
