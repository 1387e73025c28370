' Each job through Form1 as the program runs it. The README's command gives the test host a fresh
' HOME, so Mono's registry here is a scratch one; each test starts with both keys gone.
Public Class JobTests
    ''' <summary>
    ''' Registry.SetValue and GetValue take the full key name with its hive, so these two constants
    ''' name the program's path key and the spell-checker key the jobs write to.
    ''' </summary>
    Const General As String = "HKEY_CURRENT_USER\Software\Pelnero Dental Systems, Inc.\Pelnero\General"
    Const SSCE As String = "HKEY_CURRENT_USER\Software\Wintertree\SSCE\"

    ' The text of each message box, in the order they opened.
    Private ReadOnly Boxes As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor clears both keys before every
    ''' test; passing False makes DeleteSubKeyTree skip a key that is already absent instead of
    ''' throwing.
    ''' </summary>
    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree("Software\Pelnero Dental Systems, Inc.", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Wintertree", False)
    End Sub

    ' Runs act with a timer that ticks inside the modal loops it opens: each message box's text is
    ' kept and the box closed, and the missing-paths dialog is handed to answer, once each.
    Private Sub RunAnswering(act As Action, Optional answer As Action(Of Form) = Nothing)
        ' The timer ticks every 100 ms while a form stays open, so this set makes sure each form
        ' is answered or closed once only.
        Dim handled As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' ToList takes a copy first, because closing a form changes Application.OpenForms
                ' while the loop is still walking it.
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not handled.Add(open) Then Continue For
                    ' The message box form is matched by its type name, and its text is read from
                    ' a non-public field by reflection.
                    If open.GetType().Name = "MessageBoxForm" Then
                        Boxes.Add(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open))
                        open.Close()
                    ElseIf TypeOf open Is dlgRALLATORegMissing Then
                        answer(open)
                    End If
                Next
            End Sub
        ' The timer starts before act, so its ticks are handled by the modal loop of whatever box
        ' or dialog act opens.
        timer.Start()
        Try
            act()
        Finally
            ' Finally disposes the timer even when act throws, so it cannot tick into a later
            ' test.
            timer.Dispose()
        End Try
    End Sub

    Private Shared Function Box(dialog As Form, name As String) As TextBox
        ' Passing True to Find searches nested containers as well, and Single throws unless
        ' exactly one control has that name.
        Return dialog.Controls.Find(name, True).Single()
    End Function

    ''' <summary>
    ''' This test starts the built program as its own process under Mono rather than calling Form1
    ''' in process.
    ''' </summary>
    <Fact>
    Public Sub StartRunsForm1Load()
        ' Mono writes the registry to disk late; Flush lets the program see both paths.
        Using key = Registry.CurrentUser.CreateSubKey("Software\Pelnero Dental Systems, Inc.\Pelnero\General")
            key.SetValue("EXEPATH", "C:\Pelnero")
            key.SetValue("PATH", "C:\Data")
            key.Flush()
        End Using
        ' Mono stores the CurrentUser registry as XML files under the home folder; this is the
        ' values file for the spell-checker key.
        Dim values = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono/registry/CurrentUser/software/wintertree/ssce/values.xml")
        Using program = Diagnostics.Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TaldeTec.exe") & """")
            Try
                Dim waited = Diagnostics.Stopwatch.StartNew()
                ' AndAlso binds tighter than OrElse, so the loop ends once the file holds
                ' LastSelectedLex, or after 60 seconds; on a timeout the assertion below fails.
                Do Until IO.File.Exists(values) AndAlso IO.File.ReadAllText(values).Contains("LastSelectedLex") OrElse waited.Elapsed.TotalSeconds > 60
                    Threading.Thread.Sleep(200)
                Loop
                Assert.Contains("C:\Data\SpellCheck", IO.File.ReadAllText(values))
            Finally
                ' Kill makes sure the program does not outlive the test, whether it passed or
                ' failed.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoadWritesSpellCheckerSettings()
        Registry.SetValue(General, "EXEPATH", "C:\Pelnero")
        Registry.SetValue(General, "PATH", "C:\Data")
        Dim form As New Form1()
        ' Show raises Load, which does the whole job and closes the form, so the form is disposed
        ' once RunAnswering returns.
        RunAnswering(Sub() form.Show())

        Assert.Equal({"The Operation was Completed Successfully!"}, Boxes)
        Assert.True(form.IsDisposed)
        Assert.Equal("C:\Data\SpellCheck", Registry.GetValue(SSCE, "MainLexPath", Nothing))
        Assert.Equal("C:\Data\SpellCheck", Registry.GetValue(SSCE, "UserLexPath", Nothing))
        Assert.Equal("ssceam.tlx,ssceam2.clx,sscebr.tlx,sscebr2.clx,ssceca.tlx,ssceca2.clx,sscema.tlx,SSCEMA1.CLX,sscema2.clx,sscemb.tlx,SSCEMB1.CLX,sscemb2.clx,pelnero.tlx,accent.tlx,tech.tlx", Registry.GetValue(SSCE, "MainLexFiles", Nothing))
        Assert.Equal("userdic.tlx,correct.tlx,pelnero.tlx", Registry.GetValue(SSCE, "UserLexFiles", Nothing))
        Assert.Equal("C:\WINDOWS\Help\ssce.chm", Registry.GetValue(SSCE, "HelpFile", Nothing))
        Assert.Equal("userdic.tlx", Registry.GetValue(SSCE, "LastSelectedLex", Nothing))
        Using key = Registry.CurrentUser.OpenSubKey("Software\Wintertree\SSCE")
            Assert.Equal(33, key.ValueCount)
            Assert.Equal(RegistryValueKind.DWord, key.GetValueKind("MinSuggestDepth"))
            Assert.Equal(50, key.GetValue("MinSuggestDepth"))
        End Using
    End Sub

    <Fact>
    Public Sub MissingPathsOkWritesWhatWasTyped()
        Registry.SetValue(General, "EXEPATH", "C:\Pelnero")
        Dim shown As String() = Nothing
        ' Call is needed to invoke Show directly on a New expression.
        RunAnswering(Sub() Call New Form1().Show(),
            Sub(dialog)
                ' The boxes are read before they are changed; the missing PATH and DOCPATH show as
                ' empty boxes.
                shown = {Box(dialog, "txtEXEPATH").Text, Box(dialog, "txtPATH").Text, Box(dialog, "txtDOCPATH").Text}
                Box(dialog, "txtPATH").Text = "D:\New\"
                Box(dialog, "txtDOCPATH").Text = "D:\Docs"
                Box(dialog, "txtTUTORPATH").Text = "D:\Tutor"
                ' AcceptButton is the dialog's OK button, so the typed values are written.
                dialog.AcceptButton.PerformClick()
            End Sub)

        Assert.Equal({"C:\Pelnero", "", ""}, shown)
        Assert.Equal("C:\Pelnero", Registry.GetValue(General, "EXEPATH", Nothing))
        Assert.Equal("D:\New\", Registry.GetValue(General, "PATH", Nothing))
        Assert.Equal("D:\Docs", Registry.GetValue(General, "DOCPATH", Nothing))
        Assert.Equal("D:\Tutor", Registry.GetValue(General, "TUTORPATH", Nothing))
        ' A PATH that ends in a backslash gets no second one.
        Assert.Equal("D:\New\SpellCheck", Registry.GetValue(SSCE, "MainLexPath", Nothing))
        Assert.Equal("D:\New\SpellCheck", Registry.GetValue(SSCE, "UserLexPath", Nothing))
        Assert.Equal({"The Operation was Completed Successfully!"}, Boxes)
    End Sub

    <Fact>
    Public Sub BlankPathCancelWritesNothing()
        Registry.SetValue(General, "EXEPATH", "C:\Pelnero")
        ' An empty PATH is treated the same as a missing one and opens the dialog.
        Registry.SetValue(General, "PATH", "")
        Dim form As New Form1()
        RunAnswering(Sub() form.Show(), Sub(dialog) dialog.CancelButton.PerformClick())

        Assert.Equal({"Practice Assistant Fixer exiting because of missing registry paths for the current Windows user..."}, Boxes)
        Assert.True(form.IsDisposed)
        ' OpenSubKey returns Nothing for an absent key, which proves nothing was written after
        ' Cancel.
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Wintertree\SSCE"))
        Assert.Equal("", Registry.GetValue(General, "PATH", Nothing))
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutText()
        Using form As New Form1()
            ' The first top-level menu item is taken as Help, and its first drop-down item as the
            ' one that shows the about box.
            Dim help = CType(form.MainMenuStrip.Items(0), ToolStripMenuItem)
            RunAnswering(Sub() help.DropDownItems(0).PerformClick())
        End Using

        ' The about text joins its three lines with carriage returns only.
        Assert.Equal({"PELNERO Spell Check Fixer" & vbCr & "Version 0.0.0.1" & vbCr & "Copyright BRIVINO"}, Boxes)
    End Sub
End Class
