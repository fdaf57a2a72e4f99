' Opens guidance pages in an embedded browser and sizes the pane that hosts it. Each guidance menu
' handler builds an HTML file path from Connect.strProjectTemplates, the current
' My.Settings.Language value and a fixed file name under "Guidance Templates", then assigns it to
' Connect.OTPOPV2.ogcBrowser. In this class the ogcBrowser setter passes that string to
' WebBrowser1.Navigate. The four toolbar buttons act on WebBrowser1 directly: print, refresh,
' forward and back. The width items set Connect.OGCTpaneOPV2.Width from Connect.o_MM.Width. The
' language setting and template root are read again on every click, so a change to either applies
' from the next click on.
Imports System.Windows.Forms

Partial Public Class frmOGCTpane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The other guidance handlers in this file follow this same one-line pattern and differ only
    ''' in the file name. No separator is inserted between Connect.strProjectTemplates and the
    ''' language, so the template root must already end in a backslash. For example, a root of "T\"
    ''' and language "en" give "T\en\Guidance Templates\15-4-5.html". The handler has no Try block,
    ''' so an exception raised by the assignment or by navigation reaches the form's event loop. The
    ''' toolbar handlers below catch and report their exceptions instead.
    ''' </summary>
    Private Sub ReportHighlightsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportHighlightsToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-5.html"
    End Sub

    Private Sub CaptureAndExamineIssuesAndRisksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureAndExamineIssuesAndRisksToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-6.html"
    End Sub

    Private Sub EscalateIssuesAndRisksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscalateIssuesAndRisksToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-7.html"
    End Sub

    Private Sub AssembleTheProjectInititaionDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssembleTheProjectInititaionDocumentToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-8.html"
    End Sub

    Private Sub AcceptAWorkPackageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcceptAWorkPackageToolStripMenuItem.Click
        ' The 16-4-n pages (1 to 3) are reached from the three work-package items. 17-4-n (1 to 5)
        ' and 18-4-n (1 to 5) follow in the same order, so the last number of each file name rises
        ' with the menu order.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\16-4-1.html"
    End Sub

    Private Sub ExecuteAWorkPackageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteAWorkPackageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\16-4-2.html"
    End Sub

    Private Sub DeliverAWorkPackageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliverAWorkPackageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\16-4-3.html"
    End Sub

    Private Sub PlanTheNextStageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlanTheNextStageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\17-4-1.html"
    End Sub

    Private Sub UpdateTheProjectPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTheProjectPlanToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\17-4-2.html"
    End Sub

    Private Sub UpdateTheBusinessCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTheBusinessCaseToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\17-4-3.html"
    End Sub

    Private Sub ReportStageEndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportStageEndToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\17-4-4.html"
    End Sub

    Private Sub ProduceAnExceptionPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProduceAnExceptionPlanToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\17-4-5.html"
    End Sub

    Private Sub PreparePlannedClosureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreparePlannedClosureToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\18-4-1.html"
    End Sub

    Private Sub PreparePrematureClosureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreparePrematureClosureToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\18-4-2.html"
    End Sub

    Private Sub HandOverProductsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HandOverProductsToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\18-4-3.html"
    End Sub

    Private Sub EvaluateTheProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvaluateTheProjectToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\18-4-4.html"
    End Sub

    Private Sub RecommendProjectClosureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecommendProjectClosureToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\18-4-5.html"
    End Sub

    
    ''' <summary>
    ''' The A-n handlers pass a hyphenated file name. Not every number from 1 to 26 appears in this
    ''' run; the gaps are filled by handlers further down. Adding a page means adding both the menu
    ''' item in the designer and a handler whose Handles clause names it.
    ''' </summary>
    Private Sub A1BenefitsReviewPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1BenefitsReviewPlanToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-1.html"
    End Sub

    Private Sub A2BusinessCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A2BusinessCaseToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-2.html"
    End Sub

    Private Sub A4CommunicationManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A4CommunicationManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-4.html"
    End Sub

    Private Sub A6ConfigurationManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A6ConfigurationManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-6.html"
    End Sub

    Private Sub A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-16.html"
    End Sub

    Private Sub A17ProductDescritionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A17ProductDescritionToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-17.html"
    End Sub

    Private Sub A19ProjectBriefToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A19ProjectBriefToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-19.html"
    End Sub

    Private Sub A20ProjectInitiationDocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A20ProjectInitiationDocumentationToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-20.html"
    End Sub

    Private Sub A21ProjectProductDescriptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A21ProjectProductDescriptionToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-21.html"
    End Sub

    Private Sub A22QualityManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A22QualityManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-22.html"
    End Sub

    Private Sub A24RiskManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A24RiskManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-24.html"
    End Sub

    Private Sub A26WorkAckageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A26WorkAckageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-26.html"
    End Sub

    Private Sub A5ConfigurationItemRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A5ConfigurationItemRecordsToolStripMenuItem.Click
        ' The blank line before End Sub has no effect. Like the handlers without one, this handler
        ' only changes the browser page.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-5.html"

    End Sub

    Private Sub A7DailyLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A7DailyLogToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-7.html"

    End Sub

    Private Sub A12IssueRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A12IssueRegisterToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-12.html"

    End Sub

    Private Sub A14LessonsLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A14LessonsLogToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-14.html"

    End Sub

    Private Sub A23QualityRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A23QualityRegisterToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-23.html"

    End Sub

    Private Sub A25RiskRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A25RiskRegisterToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-25.html"

    End Sub

    ''' <summary>
    ''' This handler opens A-3, even though the item name carries no A-number prefix.
    ''' </summary>
    Private Sub CheckpointReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckpointReportToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-3.html"
    End Sub

    Private Sub A8EndProjectReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A8EndProjectReportToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-8.html"

    End Sub

    Private Sub A9EndStageReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A9EndStageReportToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-9.html"

    End Sub

    Private Sub A10ExcepionReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A10ExcepionReportToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-10.html"

    End Sub

    Private Sub A11HighlightReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A11HighlightReportToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-11.html"

    End Sub

    ''' <summary>
    ''' This item opens A-13. The handler is found by its Handles clause, so renaming the item in
    ''' the designer also requires updating this clause.
    ''' </summary>
    Private Sub A1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1ToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-13.html"

    End Sub

    Private Sub A15LessonsReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A15LessonsReportToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-15.html"

    End Sub

    Private Sub A18ProductStatusAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A18ProductStatusAccountToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\A-18.html"

    End Sub


    Private Sub GovernanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GovernanceToolStripMenuItem.Click
        ' "Appendix-B" is the only file in this file's lettered groups that uses a word prefix.
        ' The C and D pages below use a letter joined directly to a number, with no hyphen. The
        ' exact spelling must match the file on disk, because Navigate receives the path
        ' unchanged.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Appendix-B.html"
    End Sub

    Private Sub ProjectBoardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectBoardToolStripMenuItem.Click
        ' C1 to C9 are opened by the nine items that follow, in order. Each handler maps to
        ' exactly one file, and no two handlers in this group share a target.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C1.html"
    End Sub

    Private Sub ExecutiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecutiveToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C2.html"
    End Sub

    Private Sub SeniorUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeniorUserToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C3.html"
    End Sub

    Private Sub SeniorSupplierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeniorSupplierToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C4.html"
    End Sub

    Private Sub ProjectManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectManagerToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C5.html"
    End Sub

    Private Sub TeamManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TeamManagerToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C6.html"
    End Sub

    Private Sub ProjectAssuranceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectAssuranceToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C7.html"
    End Sub

    Private Sub ChangeAuthorityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeAuthorityToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C8.html"
    End Sub

    Private Sub ProjectSupporToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectSupporToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\C9.html"

    End Sub

    Private Sub ScenarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScenarioToolStripMenuItem.Click
        ' D1 to D5 follow in order. Two items share a base name here; the one with suffix 1 opens
        ' D4, while the one without a suffix opens D2.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\D1.html"
    End Sub

    Private Sub ExampleOfAProductDescriptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExampleOfAProductDescriptionToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\D2.html"
    End Sub

    Private Sub ExamplesOfAProductBreakdownStructureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamplesOfAProductBreakdownStructureToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\D3.html"
    End Sub

    Private Sub ExampleOfAProductDescriptionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExampleOfAProductDescriptionToolStripMenuItem1.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\D4.html"
    End Sub

    Private Sub ProductFlowDiagramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductFlowDiagramToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\D5.html"
    End Sub

    Private Sub MSPIntroductionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSPIntroductionToolStripMenuItem.Click
        ' This handler opens index.html rather than a numbered page. Its file name is lowercase,
        ' while most other file names in this file start with a capital letter.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\index.html"
    End Sub

    Private Sub IntriductionToPRINCE2ThemesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntriductionToPRINCE2ThemesToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Introduction.html"
    End Sub

    Private Sub BusinessCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusinessCaseToolStripMenuItem.Click
        ' This file name contains a space. That works here because Navigate receives a local path.
        ' If the page is read back through the ogcBrowser getter, the space appears escaped as
        ' %20.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Business Case.html"
    End Sub

    Private Sub OrganizationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrganizationToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Organization.html"
    End Sub

    Private Sub QualityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QualityToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Quality.html"
    End Sub

    Private Sub StartingUpAProjectToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartingUpAProjectToolStripMenuItem2.Click
        ' E-1 to E-7 are opened by the seven items whose names end in 2. The suffix only keeps the
        ' designer names unique; the handlers themselves behave like the others.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-1.html"
    End Sub

    Private Sub DirectingAProjectToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectingAProjectToolStripMenuItem2.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-2.html"
    End Sub

    Private Sub InitiatingAProjectToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitiatingAProjectToolStripMenuItem2.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-3.html"
    End Sub

    Private Sub ControllingAStageToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControllingAStageToolStripMenuItem2.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-4.html"
    End Sub

    Private Sub ManagingProductDeliveryToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManagingProductDeliveryToolStripMenuItem2.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-5.html"
    End Sub

    Private Sub ManagingAStageBoundaryToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManagingAStageBoundaryToolStripMenuItem2.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-6.html"
    End Sub

    Private Sub ClosingAProjectToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClosingAProjectToolStripMenuItem2.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\E-7.html"
    End Sub

    Private Sub GlossaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlossaryToolStripMenuItem.Click
        ' The remaining handlers open pages named by a word, such as Glossary, Plans, Risk,
        ' Principles, Change and Progress, instead of a code. Several item names here differ in
        ' spelling from their target file, and the file name in the string literal is what decides
        ' the page.
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Glossary.html"
    End Sub

    Private Sub PlansToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlansToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Plans.html"
    End Sub

    Private Sub RiskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiskToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Risk.html"
    End Sub

    Private Sub PrinciplesToolSTripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinciplesToolSTripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Principles.html"
    End Sub

    Private Sub ChageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Change.html"
    End Sub

    Private Sub RogressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RogressToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\Progress.html"
    End Sub

    ''' <summary>
    ''' Prints the document currently loaded in WebBrowser1. Any exception is passed to
    ''' m_HandleError with its message and stack trace, in the form "Error: &lt;message&gt;. Stack:
    ''' &lt;trace&gt;". The exception is not rethrown, so the click always completes.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Me.WebBrowser1.Print()
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the current document in WebBrowser1. Errors are reported with the same message
    ''' format as the other toolbar buttons and are then swallowed.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            Me.WebBrowser1.Refresh()
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' GoForward returns a Boolean that is ignored here. When there is no forward history, the
    ''' click simply does nothing rather than reaching the Catch block.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Me.WebBrowser1.GoForward()
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' GoBack returns False, without throwing, when there is no earlier page. The result is
    ''' ignored, so a click at the start of the history has no visible effect.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Me.WebBrowser1.GoBack()
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' This is the single entry point the guidance handlers use to change the page shown in
    ''' WebBrowser1. Writing the property navigates, and reading it reports the path of the loaded
    ''' page.
    ''' </summary>
    Public Property ogcBrowser() As String
        Get
            ' Url is Nothing until a document has loaded, so reading the property before the first
            ' navigation throws. AbsolutePath also does not return the string that was set. It
            ' drops the scheme, uses forward slashes and escapes spaces; for example, a space in
            ' "Guidance Templates" comes back as %20. Callers comparing paths must allow for this.
            Return Me.WebBrowser1.Url.AbsolutePath
        End Get
        Set(ByVal value As String)
            ' Navigate only starts loading the page. Reading the property straight after setting
            ' it can therefore still return the previous page's path until the new document has
            ' loaded.
            Me.WebBrowser1.Navigate(value)
        End Set
    End Property

    ''' <summary>
    ''' Sets the pane 20 units narrower than the host width. For example, a host width of 1600 gives
    ''' a pane width of 1580. This is the only width option that subtracts a fixed amount instead of
    ''' applying a percentage.
    ''' </summary>
    Private Sub OfWindowToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfWindowToolStripMenuItem4.Click
        Try
            ' The host width is read into a Double so that the percentage handlers can divide
            ' without truncation. Here it only feeds a subtraction.
            Dim CurrentWidth As Double = Connect.o_MM.Width
            ' CInt converts the Double back to the Integer that Width expects. With a whole-number
            ' width the result is exact.
            Connect.OGCTpaneOPV2.Width = CInt(CurrentWidth - 20)
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The result is 75% of the host width.
    ''' </summary>
    Private Sub OfWindowToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfWindowToolStripMenuItem3.Click
        Try
            Dim CurrentWidth As Double = Connect.o_MM.Width
            ' "/" yields a Double, so no integer truncation happens before the multiply. CInt then
            ' rounds to the nearest whole number. For example, 1600 / 100 * 75 = 1200, and 1001 /
            ' 100 * 75 = 750.75, which becomes 751.
            Connect.OGCTpaneOPV2.Width = CInt((CurrentWidth / 100) * 75)
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the pane to half of the host width. For example, 1600 gives 800, and 1001 gives 500.5
    ''' before rounding. Like the other width handlers, any exception is reported through
    ''' m_HandleError and is not rethrown.
    ''' </summary>
    Private Sub OfWindowToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfWindowToolStripMenuItem2.Click
        Try
            Dim CurrentWidth As Double = Connect.o_MM.Width
            ' The division happens first, in Double, and the result is then scaled by 50. CInt
            ' rounds any fraction to the nearest whole number, and exact halves go to the even
            ' neighbour.
            Connect.OGCTpaneOPV2.Width = CInt((CurrentWidth / 100) * 50)
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the pane to 33 percent of the host width, not one third. For example, 1600 gives 528,
    ''' and 1001 gives 330.33, which becomes 330.
    ''' </summary>
    Private Sub OfWindowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfWindowToolStripMenuItem1.Click
        Try
            Dim CurrentWidth As Double = Connect.o_MM.Width
            ' Changing this factor is the only edit needed to alter the ratio. The same
            ' divide-then-multiply form is used in each percentage handler.
            Connect.OGCTpaneOPV2.Width = CInt((CurrentWidth / 100) * 33)
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the pane to a quarter of the host width. For example, 1600 gives 400, and 1001 gives
    ''' 250.25, which becomes 250.
    ''' </summary>
    Private Sub OfWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfWindowToolStripMenuItem.Click
        Try
            Dim CurrentWidth As Double = Connect.o_MM.Width
            ' As in the other percentage handlers, only Connect.OGCTpaneOPV2.Width is changed. The
            ' host width read from Connect.o_MM is left untouched.
            Connect.OGCTpaneOPV2.Width = CInt((CurrentWidth / 100) * 25)
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
End Class
