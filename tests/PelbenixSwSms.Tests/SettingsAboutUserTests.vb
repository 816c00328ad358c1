Imports System.Reflection
Imports Xunit
Imports Pelbenix.Sw.Sms
Imports Pelbenix.Sw.Sms.Tests.ShopSectionScaleTests

''' <summary>
''' The program's own settings (frmSettings, saved to Config\settings.xml and read back), the About
''' box with its licence state, and the user and role records, which no menu reaches.
''' </summary>
<Collection("Program")>
Public Class SettingsAboutUserTests

    ''' <summary>
    ''' Drives frmSettings from the toolbar, changes every field it checks and confirms. It then
    ''' compares a freshly built cSettings with the entries. The Finally puts back the shared
    ''' settings object and the file's bytes, whatever the asserts did.
    ''' </summary>
    <Fact>
    Public Sub SettingsAreSavedToTheFileAndReadBack()
        Dim Main As frmMain = ShopSectionScaleTests.Main
        Dim Settings As cSettings = EpCom.Settings
        ' The values before the dialog, kept so the Finally can undo the change in EpCom.Settings,
        ' the instance the program keeps using after this test.
        Dim IpPrefix As String = Settings.IpPrefix
        Dim DefaultFont As Long = Settings.DefaultFont
        Dim PriceDecimalPoints As Long = Settings.PriceDecimalPoints
        Dim UseGlobalOrderNumber As Boolean = Settings.UseGlobalOrderNumber
        Dim ExpandShopTree As Boolean = Settings.ExpandShopTree
        Dim SettingsFile As String = IO.Path.Combine(ProgramFixture.Folder, "Config", "settings.xml")
        ' A raw byte copy, so putting the file back does not depend on how cSettings writes it.
        Dim Original As Byte() = IO.File.ReadAllBytes(SettingsFile)
        Try
            ' Later posts these steps into the settings dialog's own loop. The language list and
            ' the font dialog that its buttons open then get the second and third handlers, in the
            ' order the buttons are clicked.
            Using answers As New DialogAnswers(Sub(f As Form) Later(f, Sub()
                                                                           Dim s As frmSettings = CType(f, frmSettings)
                                                                           s.btnSetLanguage.PerformClick()
                                                                           s.btnSetFont.PerformClick()
                                                                           s.txtAppIpPrefix.Text = "127.000.000."
                                                                           s.txtAppPriceDecimalPoint.Text = "3"
                                                                           ' Toggled from the value read before, so the saved
                                                                           ' value differs from the old one whichever way it
                                                                           ' started.
                                                                           s.chkUseGlobalOrderNumber.Checked = Not UseGlobalOrderNumber
                                                                           s.rbRunInTrayIcon.Checked = True
                                                                           s.chkExpandShopTree.Checked = Not ExpandShopTree
                                                                           s.btnOk.PerformClick()
                                                                       End Sub),
                                               Sub(f As Form)
                                                   ' The language list: the program's own language again.
                                                   Dim l As frmLanguageList = CType(f, frmLanguageList)
                                                   ' Tag holds the language that is compared with
                                                   ' Settings.Language; First throws when no row
                                                   ' carries it, so a missing language fails the test
                                                   ' here.
                                                   l.lvLanguages.Items.Cast(Of ListViewItem).First(Function(i) CStr(i.Tag) = Settings.Language).Selected = True
                                                   l.btnOk.PerformClick()
                                               End Sub,
                                               Sub(f As Form)
                                                   ' The option that the later check of DefaultFont
                                                   ' expects as 3.
                                                   CType(f, frmFonts).RadioButton3.Checked = True
                                                   CType(f, frmFonts).btnOk.PerformClick()
                                               End Sub)
                Main.tsBtnSettings.PerformClick()
            End Using

            ' A new instance, so the asserts see what was read back from the file rather than the
            ' fields of the object the dialog edited.
            Dim Saved As New cSettings
            Assert.Equal("127.000.000.", Saved.IpPrefix)
            Assert.Equal(3L, Saved.DefaultFont)
            Assert.Equal(3L, Saved.PriceDecimalPoints)
            Assert.Equal(Not UseGlobalOrderNumber, Saved.UseGlobalOrderNumber)
            Assert.Equal(cApplication.StartModes.TrayIcon, Saved.AppStartMode)
            Assert.Equal(Not ExpandShopTree, Saved.ExpandShopTree)
            Assert.Equal(Settings.Language, Saved.Language)
            ' The program's current start mode changes along with the stored one.
            Assert.Equal(cApplication.StartModes.TrayIcon, EpCom.StartMode)
        Finally
            Settings.IpPrefix = IpPrefix
            Settings.DefaultFont = DefaultFont
            Settings.PriceDecimalPoints = PriceDecimalPoints
            Settings.UseGlobalOrderNumber = UseGlobalOrderNumber
            ' The start mode goes back to Window, a fixed value, not the mode read before the
            ' test.
            Settings.AppStartMode = cApplication.StartModes.Window
            Settings.ExpandShopTree = ExpandShopTree
            EpCom.StartMode = cApplication.StartModes.Window
            ' The file as the tests found it, so that the next run's start reads it again.
            IO.File.WriteAllBytes(SettingsFile, Original)
        End Try
    End Sub

    ''' <summary>
    ''' Both add dialogs open with an address built from IpPrefix: the section's with "000"
    ''' appended, the scale's as the bare prefix, as the final assert shows.
    ''' </summary>
    <Fact>
    Public Sub ANewSectionAndANewScaleProposeTheIpPrefixOfTheSettings()
        Dim IpPrefix As String = EpCom.Settings.IpPrefix
        Dim Proposed As New List(Of String)
        ' A prefix unlike the addresses the other tests type, so each proposal can be matched
        ' exactly.
        EpCom.Settings.IpPrefix = "010.001.002."
        EpCom.EoEuroscale = True
        Try
            Dim Shop As TreeNode = AddShop("Prefix shop")
            ShowNode(Shop)
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   Proposed.Add(CType(f, frmSection).txtSectionIpAdress.Text)
                                                   ' Cancel stores nothing; only the proposed text is
                                                   ' kept.
                                                   CType(f, frmSection).btnCancel.PerformClick()
                                               End Sub)
                Main.tsBtnAddSection.PerformClick()
            End Using
            ' A real section is added and shown, because the scale's Add is pressed with a section
            ' selected, as the other scale helpers do.
            ShowNode(AddSection(Shop, "Prefix section", "1"))
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   Proposed.Add(CType(f, frmScale).txtScaleIpAdress.Text)
                                                   CType(f, frmScale).btnCancel.PerformClick()
                                               End Sub)
                Main.tsBtnAddScale.PerformClick()
            End Using
        Finally
            ' Restored before the assert, so a failed comparison still leaves the prefix as it was
            ' for the next test.
            EpCom.Settings.IpPrefix = IpPrefix
        End Try
        Assert.Equal({"010.001.002.000", "010.001.002."}, Proposed)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTrialAndModulesAndItsActivateLinkIsRefused()
        Dim Main As frmMain = ShopSectionScaleTests.Main
        EpCom.EoEuroscale = True
        Dim Messages As New List(Of String)
        ' The box checks the licence as it opens and again after Activate: each time the trial
        ' message of CheckActivation.
        Using answers As New DialogAnswers(Sub(f As Form)
                                               ' The About box is answered through Later, so the
                                               ' link click runs from the box's own loop. Any other
                                               ' form is a licence message, recorded by Says and
                                               ' closed with OK.
                                               If TypeOf f Is About Then
                                                   Later(f, Sub()
                                                                Dim Link As LinkLabel = CType(f, About).llblActivate
                                                                ' OnLinkClicked is protected on LinkLabel, so it is
                                                                ' invoked by reflection with the box's first link,
                                                                ' which raises LinkClicked as a user's click would.
                                                                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
                                                                CType(f, About).OKButton.PerformClick()
                                                            End Sub)
                                               Else
                                                   ShopSectionScaleTests.Says(Messages, DialogResult.OK)(f)
                                               End If
                                           End Sub)
            Main.tsBtnAbout.PerformClick()
        End Using
        Dim Box As About = Pelbenix.Sw.Sms.My.MyProject.Forms.About
        ' The spaces around the number stop a match inside a longer number: " 3 " is not found in
        ' " 30 ".
        Assert.Contains(" " & EpCom.DemoExpirationDays & " ", Box.lblDemoExpirationDays.Text)
        Assert.Contains("Euroscale", Box.lblActivatedModules.Text)
        Assert.Equal(2, Messages.Count)
        ' The refused Activate leaves the program in trial mode.
        Assert.True(EpCom.IsInTrialMode)
    End Sub

    <Fact>
    Public Sub UserAndRoleDialogsReportTheirButtons()
        ' The program runs, its start's licence message answered.
        Assert.NotNull(ShopSectionScaleTests.Main)
        ' Update opens frmUser, and the steps run through Later. The role picker opened by
        ' btnUserGetRole is then answered with OK before Cancel closes the user dialog.
        Dim Person As New User
        Using answers As New DialogAnswers(Sub(f As Form) Later(f, Sub()
                                                                       CType(f, frmUser).btnUserGetRole.PerformClick()
                                                                       CType(f, frmUser).btnCancel.PerformClick()
                                                                   End Sub),
                                           DialogResult.OK)
            ' Checked inside the Using, while the answers are still set up; a cancelled user
            ' dialog makes Update return 0.
            Assert.Equal(0L, Person.Update())
        End Using
        ' The role was picked before the cancel, so the role is set while the user itself stays
        ' not OK.
        Assert.True(Person.Role.OK)
        Assert.False(Person.OK)

        Dim Role As New cRole
        Using answers As New DialogAnswers(DialogResult.Cancel)
            ' Cancel through Add leaves OK false; Update below then confirms the same object
            ' through frmRole's OK.
            Role.Add()
        End Using
        Assert.False(Role.OK)
        Using answers As New DialogAnswers(Sub(f As Form) CType(f, frmRole).btnOk.PerformClick())
            Role.Update()
        End Using
        Assert.True(Role.OK)
    End Sub

End Class
