' Reads the host application's install and data paths from the current user's registry, asks for
' them in a dialog when either required value is missing, then writes a fixed spell-checker
' configuration under the current user. All work happens in the Load handler, which closes the
' form at the end, so the window runs once and is never used as an interactive screen. The four
' fields carry the paths from the read step through the dialog to the write step. The imported
' Sleep call adds a short pause before the final message.
Imports System.Runtime.InteropServices

Public Class Form1
    ''' <summary>
    ''' dexepath and ddatapath are the required values that decide whether the dialog appears;
    ''' ddatapath also becomes the base folder for both lexicon paths.
    ''' </summary>
    Private dexepath As String
    Private ddatapath As String
    Private docvalue As String
    Private tutorvalue As String
    Private spellchecker_path As String

    ''' <summary>
    ''' Declares the Win32 Sleep function, which blocks the calling thread for the given
    ''' milliseconds; here that is the UI thread.
    ''' </summary>
    <DllImport("kernel32", SetLastError:=True)> _
    Public Shared Sub Sleep(ByVal dwMilliseconds As Integer)
    End Sub

    Private Sub menu_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_about.Click
        MsgBox("PELNERO Spell Check Fixer" + vbCr + "Version 0.0.0.1" + vbCr + "Copyright BRIVINO", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Runs the whole job during Load: read paths, repair them if needed, normalise them, write the
    ''' spell-checker values, report the result and close.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GetValue returns Nothing when the key or value is absent, and the implicit conversion
        ' leaves the String field as Nothing.
        dexepath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "EXEPATH", Nothing)
        ddatapath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "PATH", Nothing)
        docvalue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "DOCPATH", Nothing)
        tutorvalue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "TUTORPATH", Nothing)
        ' In VB, comparing a String to Nothing with = is also true for an empty string, so blank
        ' values open the dialog too; a missing DOCPATH or TUTORPATH alone does not.
        If dexepath = Nothing Or ddatapath = Nothing Then
            ' The dialog receives the current values, any of which may be Nothing.
            Dim RegDialog As New dlgRALLATORegMissing(ddatapath, dexepath, docvalue, tutorvalue)
            If RegDialog.ShowDialog = DialogResult.Cancel Then
                MsgBox("Practice Assistant Fixer exiting because of missing registry paths for the current Windows user...")
                ' Exit Sub is needed after Close because the code below calls EndsWith on
                ' ddatapath, which would throw if it were still Nothing.
                MyBase.Close()
                Exit Sub
            Else
                ' All four values are written from the dialog's text boxes, so values that already
                ' existed are overwritten with whatever the dialog holds.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "EXEPATH", RegDialog.txtEXEPATH.Text)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "PATH", RegDialog.txtPATH.Text)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "DOCPATH", RegDialog.txtDOCPATH.Text)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "TUTORPATH", RegDialog.txtTUTORPATH.Text)

                'Retrieve the values after the user changes them
                dexepath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "EXEPATH", Nothing)
                ddatapath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "PATH", Nothing)
                tutorvalue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "TUTORPATH", Nothing)
                docvalue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General", "DOCPATH", Nothing)
            End If
        End If

        ' A trailing backslash lets the plain concatenation below form a subfolder path, for
        ' example "D:\Data" becomes "D:\Data\" and then "D:\Data\SpellCheck".
        If ddatapath.EndsWith("\") = False Then ddatapath = ddatapath + "\"
        If dexepath.EndsWith("\") = False Then dexepath = dexepath + "\"
        ' Any registry write that throws stops the sequence at that point, leaving later values
        ' unwritten, and only the exception message is shown.
        Try
            ' Registry.SetValue creates the key if it does not exist, and the main and user
            ' lexicon folders both point to the same SpellCheck folder under the data path.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "MainLexPath", ddatapath + "SpellCheck")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "UserLexPath", ddatapath + "SpellCheck")
            ' File names are listed without folders and separated by commas; pelnero.tlx appears
            ' in both the main list and the user list.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "MainLexFiles", "ssceam.tlx,ssceam2.clx,sscebr.tlx,sscebr2.clx,ssceca.tlx,ssceca2.clx,sscema.tlx,SSCEMA1.CLX,sscema2.clx,sscemb.tlx,SSCEMB1.CLX,sscemb2.clx,pelnero.tlx,accent.tlx,tech.tlx")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "UserLexFiles", "userdic.tlx,correct.tlx,pelnero.tlx")
            ' Each option below is stored explicitly as a DWORD, with 1 meaning on and 0 meaning
            ' off, except MinSuggestDepth, which is a numeric setting.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "AllowAccentedCaps", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "AutoCorrect", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "BackupLex", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "CaseSensitive", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "CharSet", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "DialogOriginX", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "DialogOriginY", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IgnoreAllCapsWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IgnoreCappedWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IgnoreDomainNames", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IgnoreHTMLMarkups", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IgnoreMixedCase", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IgnoreNonAlphaWords", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IncludeAmpersand", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "IncludeSlash", 0, Microsoft.Win32.RegistryValueKind.DWord)
            ' 50 is a count-like setting rather than an on/off flag, unlike its neighbours.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "MinSuggestDepth", 50, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "PhoneticSuggestions", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "ReportDoubledWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "ReportMixedCaseWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "ReportUncappedWords", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "ReportWordsWithDigits", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "SplitContractedWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "SplitHyphenatedWords", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "SplitWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "StripPossessives", 1, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "SuggestSplitWords", 0, Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "TypographicalSuggestions", 1, Microsoft.Win32.RegistryValueKind.DWord)
            ' The help file path is a fixed absolute path and does not follow ddatapath, unlike
            ' the lexicon folders.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "HelpFile", "C:\WINDOWS\Help\ssce.chm")
            ' The value names userdic.tlx, which is one of the files listed in UserLexFiles above.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Wintertree\SSCE\", "LastSelectedLex", "userdic.tlx")

            ' Blocks the UI thread for 400 ms before the success message appears.
            Sleep(400)
            MsgBox("The Operation was Completed Successfully!")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Reached after both success and failure, so the form always closes after one pass unless
        ' the dialog was cancelled earlier.
        MyBase.Close()
    End Sub
End Class
