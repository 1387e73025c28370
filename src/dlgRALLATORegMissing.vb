''' <summary>
''' Asks for the four Pelnero paths when EXEPATH or PATH is missing; Form1 writes what the user
''' typed when the dialog ends with OK.
''' </summary>
Public Class dlgRALLATORegMissing

    ' The values arrive in Form1's order, the data PATH first; a value that is Nothing shows as an
    ' empty box.
    Public Sub New(ByVal datapath As String, ByVal exepath As String, ByVal docpath As String, ByVal tutorpath As String)
        InitializeComponent()
        txtPATH.Text = datapath
        txtEXEPATH.Text = exepath
        txtDOCPATH.Text = docpath
        txtTUTORPATH.Text = tutorpath
    End Sub
End Class
