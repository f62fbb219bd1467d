' Stand-in for the server settings program WelleRen_ServerSetting.exe, which the server updater starts
' after an update and which is not in this repository. It only opens its window, titled with the
' server folder it runs from, so that the start can be seen.
Imports System.Windows.Forms

Public Module ServerSetting
    Public Sub Main()
        Application.Run(New Form With {.Text = "WelleRen Server Setting - " & Application.StartupPath})
    End Sub
End Module
