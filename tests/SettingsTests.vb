Imports System.Xml

''' <summary>
''' Checks that choices made in the main window and its dialogs take effect, show up again when
''' reopened, and come back after a restart. Each test drives the forms on the UI thread and reads
''' modMain's shared state.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Sends one character to the suffix box's KeyPress handler through Raise. It returns True when
    ''' the key was not marked Handled, which the test reads as the box accepting that key.
    ''' </summary>
    Private Function Typed(main As formMain, key As Char) As Boolean
        Dim press As New KeyPressEventArgs(key)
        Raise(main.ToolStripTextBoxSuffix.TextBox, "OnKeyPress", press)
        Return Not press.Handled
    End Function

    ''' <summary>
    ''' Sets a suffix and an output folder, and checks that the status line shows both while Output
    ''' Options is open. It then signs a file into that folder and checks that both values are back
    ''' after a restart.
    ''' </summary>
    <Fact>
    Public Sub OutputOptionsAreUsedShownAndKept()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim output As String = NewFolder()

                    ' Opening the drop-down is what fills the status label; with nothing set yet,
                    ' it shows no folder and the default suffix.
                    main.OutputOptionsToolStripMenuItem.ShowDropDown()
                    Assert.Equal("Output folder - ""Not specified"" : Output suffix - ""_Signed""", main.ToolStripStatusLabel1.Text)
                    ' Each of the twelve characters is typed in turn, and only the ones left
                    ' unhandled are joined. Letters, digits, underscore and hyphen must pass,
                    ' while the dot, the space and the slash must be refused.
                    Assert.Equal("abzAZ09_-", String.Concat("abzAZ09_-. /".Where(Function(key) Typed(main, key))))
                    main.ToolStripTextBoxSuffix.Text = "_Sealed"
                    ' Set Defaults opens the folder browser modally. The answer fills SelectedPath
                    ' before returning OK, so the folder reads as if the user had picked it.
                    Answering(Function(window)
                                  main.FolderBrowserDialogOutput.SelectedPath = output
                                  Return DialogResult.OK
                              End Function, Sub() main.SetDefaultsToolStripMenuItem.PerformClick())
                    ' Closing and reopening the drop-down makes the label read the new folder and
                    ' suffix again.
                    main.OutputOptionsToolStripMenuItem.HideDropDown()
                    main.OutputOptionsToolStripMenuItem.ShowDropDown()
                    Assert.Equal("Output folder - """ & output & """ : Output suffix - ""_Sealed""", main.ToolStripStatusLabel1.Text)
                    main.OutputOptionsToolStripMenuItem.HideDropDown()

                    ' The input sits in a fresh folder of its own, so finding plan_Sealed.xml in
                    ' the chosen folder shows that both the folder and the suffix were applied.
                    SignFiles(WriteXml(NewFolder(), "plan.xml"))
                    Assert.True(File.Exists(Path.Combine(output, "plan_Sealed.xml")))

                    ' RestartMain closes the window, which saves the settings, and then rebuilds
                    ' the shared state, so these values can only come from what was saved.
                    main = RestartMain(main)
                    Assert.Equal(output, modMain.CertificateSettings.OutputFolder)
                    Assert.Equal("_Sealed", modMain.CertificateSettings.OutputSuffix)
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' A PFX chosen without saving its password must not load at the next start. One chosen with
    ''' Save Password must load and enable signing, yet the password must not appear in plain text
    ''' in any saved setting file.
    ''' </summary>
    <Fact>
    Public Sub PfxCertificateComesBackAtStartAndItsPasswordOnlyWhenSaved()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    main = RestartMain(main)
                    ' Without a saved password the certificate cannot be opened at start, so the
                    ' list holds only the Not Available row.
                    Assert.Equal({"Certificate Data=Not Available"}, Rows(main.ListViewCertiticateInfo))

                    ChoosePfx(main, "valid.pfx", "secret", savePassword:=True)
                    main = RestartMain(main)
                    Assert.Contains("Subject=Test Signer", Rows(main.ListViewCertiticateInfo))
                    Assert.True(main.ButtonSignXML.Enabled)
                    ' Under Mono, the settings that SaveSetting writes live as a folder tree under
                    ' the user profile. Every file below the program's key is read, so the
                    ' assertion fails if the password text appears anywhere in them.
                    Dim saved As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".mono", "registry", "CurrentUser", "software", "vb and vba program settings", "renlavik")
                    Assert.DoesNotContain("secret", String.Concat(Directory.GetFiles(saved, "*", SearchOption.AllDirectories).Select(AddressOf File.ReadAllText)))
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' Seeds a saved version that differs from the running one, so the start must show an update
    ''' notice and then the seal information window. After one more restart, the Updated flag must
    ''' be clear.
    ''' </summary>
    <Fact>
    Public Sub StartAfterVersionChangeAsksToVerifySealInformation()
        RunOnUi(Sub()
                    ResetProgram()
                    ' This must run after ResetProgram and before StartMain, so that Load finds
                    ' the old value.
                    SaveSetting("RenlaVik", "ProfessionalSeal", "Version", "0.9")
                    Dim main As formMain = Nothing
                    ' main is assigned inside the body so that the windows the start opens are
                    ' answered while StartMain runs. Every window is answered OK, and seen keeps
                    ' their texts in the order the timer found them.
                    Dim seen As List(Of String) = Answering(Function(window) DialogResult.OK, Sub() main = StartMain())
                    Assert.Contains("Program settings updated. Verify Professional Seal Information", seen(0))
                    ' TextsOf begins with the window title, so this checks that the second window
                    ' is the seal information dialog.
                    Assert.StartsWith("Professional", seen(1))
                    main = RestartMain(main)
                    ' The first exit saved the settings with the current version, so the second
                    ' start no longer flags an update.
                    Assert.False(modMain.ProfSealInfo.Updated)
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' In the seal dialog, a listed rule fills a read-only rule text, while the last entry, Other,
    ''' leaves the text editable. The restore items bring back the built-in and the saved statement,
    ''' and the Other rule and statement must survive a restart.
    ''' </summary>
    <Fact>
    Public Sub ProfessionalInfoDialogOffersRulesAndStatements()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ' This is set before the dialog opens, so Restore Saved has a known value to
                    ' return to.
                    modMain.ProfSealInfo.QualifyingStatement = "Saved statement"
                    Dim ruleText, otherText As String, ruleReadOnly, otherReadOnly As Boolean, restoredDefault, restoredSaved As String
                    Answering(Function(window)
                                  Dim dialog = DirectCast(window, formProfessionalSealInfo)
                                  Dim rules As ComboBox = dialog.ComboBoxProfessionalsRules
                                  ' The combo items are DictionaryEntry pairs of rule name and
                                  ' rule text. The index of the named key is looked up so the
                                  ' selection goes by name, not by position.
                                  rules.SelectedIndex = rules.Items.Cast(Of DictionaryEntry).ToList().FindIndex(Function(rule) rule.Key = "Surveyor and Mapper")
                                  ruleText = dialog.TextBoxProfessionalRuleText.Text
                                  ruleReadOnly = dialog.TextBoxProfessionalRuleText.ReadOnly
                                  ' The last item is Other, which shows a placeholder and lets the
                                  ' user type a rule.
                                  rules.SelectedIndex = rules.Items.Count - 1
                                  otherText = dialog.TextBoxProfessionalRuleText.Text
                                  otherReadOnly = dialog.TextBoxProfessionalRuleText.ReadOnly
                                  ' The typed rule replaces the placeholder, and OK stores it as
                                  ' LegalReference.
                                  dialog.TextBoxProfessionalRuleText.Text = "Rule 99"
                                  ' Restore Default puts back the statement from the application
                                  ' settings, and Restore Saved puts back the one set on
                                  ' ProfSealInfo, so the two reads differ.
                                  dialog.RestoreDefaultToolStripMenuItem.PerformClick()
                                  restoredDefault = dialog.TextBoxQualifyingStatement.Text
                                  dialog.RestoreSavedToolStripMenuItem.PerformClick()
                                  restoredSaved = dialog.TextBoxQualifyingStatement.Text
                                  ' OK closes the dialog itself, so None is returned to leave its
                                  ' DialogResult alone.
                                  dialog.ButtonOK.PerformClick()
                                  Return DialogResult.None
                              End Function, Sub() main.ProfessionalInfoToolStripMenuItem.PerformClick())

                    Assert.Equal("Rule 5J-17.062, F.A.C.", ruleText)
                    Assert.True(ruleReadOnly)
                    Assert.Equal("Specify Rule", otherText)
                    Assert.False(otherReadOnly)
                    Assert.Equal(Global.RenlaVik.My.MySettings.Default.QualifyingStatement, restoredDefault)
                    Assert.Equal("Saved statement", restoredSaved)
                    Assert.Equal("Other", modMain.ProfSealInfo.LegalReferenceKey)
                    Assert.Equal("Rule 99", modMain.ProfSealInfo.LegalReference)

                    ' After a restart, the dialog is read and then cancelled. The three values are
                    ' joined with bars, so one comparison checks the key, the typed rule and the
                    ' statement.
                    main = RestartMain(main)
                    Dim shown As String = Nothing
                    Answering(Function(window)
                                  Dim dialog = DirectCast(window, formProfessionalSealInfo)
                                  shown = dialog.ComboBoxProfessionalsRules.Text & "|" & dialog.TextBoxProfessionalRuleText.Text & "|" & dialog.TextBoxQualifyingStatement.Text
                                  Return DialogResult.Cancel
                              End Function, Sub() main.ProfessionalInfoToolStripMenuItem.PerformClick())
                    Assert.Equal("Other|Rule 99|Saved statement", shown)
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' Checking Exclude must disable the seal fields and untick the menu item. A file signed
    ''' afterwards must have a signature but no seal element, and the choice must survive a restart.
    ''' </summary>
    <Fact>
    Public Sub ExcludingTheSealSignsWithoutItAndIsKept()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    ' This starts as True, so if the dialog is never answered the test fails.
                    Dim fieldsEnabled As Boolean = True
                    Answering(Function(window)
                                  Dim dialog = DirectCast(window, formProfessionalSealInfo)
                                  dialog.CheckBoxExcludeProfessionalSealInformation.Checked = True
                                  ' OrElse makes this True if any one of the three groups is still
                                  ' enabled.
                                  fieldsEnabled = dialog.GroupBox1.Enabled OrElse dialog.GroupBoxQualifyingStatement.Enabled OrElse dialog.GroupBoxSignatorCommonName.Enabled
                                  dialog.ButtonOK.PerformClick()
                                  Return DialogResult.None
                              End Function, Sub() main.ProfessionalInfoToolStripMenuItem.PerformClick())
                    Assert.False(fieldsEnabled)
                    Assert.False(main.ProfessionalInfoToolStripMenuItem.Checked)

                    Dim folder As String = NewFolder()
                    SignFiles(WriteXml(folder, "plan.xml"))
                    Dim doc As New XmlDocument
                    doc.Load(Path.Combine(folder, "plan_Signed.xml"))
                    ' Both lookups are made by namespace. An empty seal list shows the seal was
                    ' left out, while exactly one Signature shows the file was still signed.
                    Assert.Empty(doc.GetElementsByTagName("ProfessionalSealInfo", "http://www.roads.example/ecso"))
                    Assert.Single(doc.GetElementsByTagName("Signature", "http://www.w3.org/2000/09/xmldsig#"))

                    main = RestartMain(main)
                    Assert.True(modMain.ProfSealInfo.Exclude)
                    Assert.False(main.ProfessionalInfoToolStripMenuItem.Checked)
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' Edits the rule table in Setup Rules, which opens from the seal dialog. OK must replace
    ''' ProfSealInfo.RuleList, and the combo must offer that list plus Other. Cancel must change
    ''' nothing, both in memory and after a restart.
    ''' </summary>
    <Fact>
    Public Sub SetupRulesChangesTheRuleList()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ' keys joins the rule names with commas, so two lists compare as one string
                    ' with their order kept.
                    Dim keys = Function(rules As IEnumerable(Of DictionaryEntry)) String.Join(",", rules.Select(Function(rule) rule.Key))
                    Dim defaults As String = keys(modMain.ProfSealInfo.RuleList)
                    Dim restoredDefault, restoredSaved, offered As String
                    ' gridKeys reads the first cell of each row and skips the grid's blank
                    ' new-entry row.
                    Dim gridKeys = Function(grid As DataGridView) String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow).Select(Function(row) row.Cells(0).Value))
                    ' Two modal windows nest here. The seal dialog comes first, and its button
                    ' opens Setup Rules, which the timer answers on a later tick. Once that window
                    ' returns, the combo is read and the seal dialog is cancelled.
                    Answering(Function(window)
                                  Dim setup = TryCast(window, formSetupRules)
                                  If setup Is Nothing Then
                                      Dim dialog = DirectCast(window, formProfessionalSealInfo)
                                      dialog.ButtonSetupRules.PerformClick()
                                      offered = keys(dialog.ComboBoxProfessionalsRules.Items.Cast(Of DictionaryEntry))
                                      Return DialogResult.Cancel
                                  End If
                                  Dim grid As DataGridView = setup.DataGridViewRules
                                  ' Emptying the grid first means that what the restore items put
                                  ' back is all that is read.
                                  grid.Rows.Clear()
                                  setup.RestoreDefaultToolStripMenuItem.PerformClick()
                                  restoredDefault = gridKeys(grid)
                                  ' The first row is removed before Restore Saved, so an unchanged
                                  ' read shows that the whole saved list is reloaded, not the
                                  ' edited grid.
                                  grid.Rows.RemoveAt(0)
                                  setup.RestoreSavedToolStripMenuItem.PerformClick()
                                  restoredSaved = gridKeys(grid)
                                  ' Removing row 2, rewording row 0 and adding Planner must give
                                  ' the list asserted below, with Planner last.
                                  grid.Rows.RemoveAt(2)
                                  grid.Rows(0).Cells(1).Value = "Rule 61G15-23.005, F.A.C."
                                  grid.Rows.Add("Planner", "Rule 1.1")
                                  setup.ButtonOK.PerformClick()
                                  Return DialogResult.None
                              End Function, Sub() main.ProfessionalInfoToolStripMenuItem.PerformClick())

                    Assert.Equal(defaults, restoredDefault)
                    Assert.Equal(defaults, restoredSaved)
                    Assert.Equal("Engineer,Registered Architect,Landscape Architect,Surveyor and Mapper,Florida Digital Signature,Planner", keys(modMain.ProfSealInfo.RuleList))
                    ' The combo shows the saved rules followed by Other, which is not kept in
                    ' RuleList.
                    Assert.Equal(keys(modMain.ProfSealInfo.RuleList) & ",Other", offered)
                    Assert.Equal("Rule 61G15-23.005, F.A.C.", modMain.ProfSealInfo.RuleList(0).Value)

                    Dim before As String = keys(modMain.ProfSealInfo.RuleList)
                    ' This time the first row is removed and Setup Rules is cancelled, so the list
                    ' must stay as it was before.
                    Answering(Function(window)
                                  If TypeOf window Is formProfessionalSealInfo Then
                                      DirectCast(window, formProfessionalSealInfo).ButtonSetupRules.PerformClick()
                                      Return DialogResult.Cancel
                                  End If
                                  DirectCast(window, formSetupRules).DataGridViewRules.Rows.RemoveAt(0)
                                  Return DialogResult.Cancel
                              End Function, Sub() main.ProfessionalInfoToolStripMenuItem.PerformClick())
                    Assert.Equal(before, keys(modMain.ProfSealInfo.RuleList))

                    main = RestartMain(main)
                    Assert.Equal(before, keys(modMain.ProfSealInfo.RuleList))
                    ExitMain(main)
                End Sub)
    End Sub
End Class
