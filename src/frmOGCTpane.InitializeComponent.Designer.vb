Partial Class frmOGCTpane
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOGCTpane))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OfWindowToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfWindowToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfWindowToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfWindowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MSPIntroductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrinciplesToolSTripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntriductionToPRINCE2ThemesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusinessCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrganizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QualityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RogressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartingUpAProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectingAProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitiatingAProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllingAStageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagingProductDeliveryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagingAStageBoundaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosingAProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartingUpAProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppointTheExecutiveAndTheProjectManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CapturePreviousLessonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignAndAppointTheProjectManagementTeamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareTheOutlineBusinessCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanTheInitiationStageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectingAProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuthorizeInitiationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuthorizeTheProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiveAdHocDirectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuthorizeProjectClosureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitiatingAProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareTheRiskManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareTheConfigurationManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareTheQUalityManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareTheCommunicationManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetUpTheProjectControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTheProjectPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefineTheBusinessCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssembleTheProjectInitiationDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllingAStageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuthorizeAWorkPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReviewWorkPackageStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiveAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReviewTheStageStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportHighlightsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaptureAndExamineIssuesAndRisksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscalateIssuesAndRisksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssembleTheProjectInititaionDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagingProductDeliveryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcceptAWorkPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteAWorkPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliverAWorkPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagingAStageBoundaryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanTheNextStageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTheProjectPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTheBusinessCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportStageEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProduceAnExceptionPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosingAProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreparePlannedClosureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreparePrematureClosureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HandOverProductsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvaluateTheProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecommendProjectClosureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppendicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductDescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaselineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A1BenefitsReviewPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A2BusinessCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A4CommunicationManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A6ConfigurationManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A17ProductDescritionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A19ProjectBriefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A20ProjectInitiationDocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A21ProjectProductDescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A22QualityManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A24RiskManagementStrategyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A26WorkAckageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A5ConfigurationItemRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A7DailyLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A12IssueRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A14LessonsLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A23QualityRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A25RiskRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckpointReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A8EndProjectReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A9EndStageReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A10ExcepionReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A11HighlightReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A15LessonsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A18ProductStatusAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GovernanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RolesResponsibilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeniorUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeniorSupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeamManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectAssuranceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeAuthorityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectSupporToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductsBasedPlanningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScenarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExampleOfAProductDescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamplesOfAProductBreakdownStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExampleOfAProductDescriptionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductFlowDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HealthCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartingUpAProjectToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectingAProjectToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitiatingAProjectToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllingAStageToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagingProductDeliveryToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagingAStageBoundaryToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosingAProjectToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlossaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.ToolStripDropDownButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(425, 31)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.Back
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 28)
        Me.ToolStripButton1.Text = "Previous"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.Forward
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 28)
        Me.ToolStripButton2.Text = "Next"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.Refresh
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 28)
        Me.ToolStripButton3.Text = "Re-load"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.Print
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 28)
        Me.ToolStripButton4.Text = "Print"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OfWindowToolStripMenuItem4, Me.OfWindowToolStripMenuItem3, Me.OfWindowToolStripMenuItem2, Me.OfWindowToolStripMenuItem1, Me.OfWindowToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.Browser_Size
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'OfWindowToolStripMenuItem4
        '
        Me.OfWindowToolStripMenuItem4.Image = My.Resources.Resources.Browser_100
        Me.OfWindowToolStripMenuItem4.Name = "OfWindowToolStripMenuItem4"
        Me.OfWindowToolStripMenuItem4.Size = New System.Drawing.Size(163, 22)
        Me.OfWindowToolStripMenuItem4.Text = "100% of Window"
        '
        'OfWindowToolStripMenuItem3
        '
        Me.OfWindowToolStripMenuItem3.Image = My.Resources.Resources.Browser_75
        Me.OfWindowToolStripMenuItem3.Name = "OfWindowToolStripMenuItem3"
        Me.OfWindowToolStripMenuItem3.Size = New System.Drawing.Size(163, 22)
        Me.OfWindowToolStripMenuItem3.Text = "75% of Window"
        '
        'OfWindowToolStripMenuItem2
        '
        Me.OfWindowToolStripMenuItem2.Image = My.Resources.Resources.Browser_50
        Me.OfWindowToolStripMenuItem2.Name = "OfWindowToolStripMenuItem2"
        Me.OfWindowToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.OfWindowToolStripMenuItem2.Text = "50% of Window"
        '
        'OfWindowToolStripMenuItem1
        '
        Me.OfWindowToolStripMenuItem1.Image = My.Resources.Resources.Browser_33
        Me.OfWindowToolStripMenuItem1.Name = "OfWindowToolStripMenuItem1"
        Me.OfWindowToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.OfWindowToolStripMenuItem1.Text = "33% of Window"
        '
        'OfWindowToolStripMenuItem
        '
        Me.OfWindowToolStripMenuItem.Image = My.Resources.Resources.Browser_25
        Me.OfWindowToolStripMenuItem.Name = "OfWindowToolStripMenuItem"
        Me.OfWindowToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.OfWindowToolStripMenuItem.Text = "25% of Window"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 55)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(425, 727)
        Me.WebBrowser1.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MSPIntroductionToolStripMenuItem, Me.PrinciplesToolSTripMenuItem, Me.ToolStripMenuItem1, Me.ProcessToolStripMenuItem, Me.ActivitiesToolStripMenuItem, Me.AppendicesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(425, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MSPIntroductionToolStripMenuItem
        '
        Me.MSPIntroductionToolStripMenuItem.Name = "MSPIntroductionToolStripMenuItem"
        Me.MSPIntroductionToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.MSPIntroductionToolStripMenuItem.Text = "Einführung"
        '
        'PrinciplesToolSTripMenuItem
        '
        Me.PrinciplesToolSTripMenuItem.Name = "PrinciplesToolSTripMenuItem"
        Me.PrinciplesToolSTripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.PrinciplesToolSTripMenuItem.Text = "Prinzipien"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntriductionToPRINCE2ThemesToolStripMenuItem, Me.BusinessCaseToolStripMenuItem, Me.OrganizationToolStripMenuItem, Me.QualityToolStripMenuItem, Me.PlansToolStripMenuItem, Me.RiskToolStripMenuItem, Me.ChageToolStripMenuItem, Me.RogressToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(63, 20)
        Me.ToolStripMenuItem1.Text = "Themen"
        '
        'IntriductionToPRINCE2ThemesToolStripMenuItem
        '
        Me.IntriductionToPRINCE2ThemesToolStripMenuItem.Name = "IntriductionToPRINCE2ThemesToolStripMenuItem"
        Me.IntriductionToPRINCE2ThemesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.IntriductionToPRINCE2ThemesToolStripMenuItem.Text = "Die PRINCE2-Themen - Einführung"
        '
        'BusinessCaseToolStripMenuItem
        '
        Me.BusinessCaseToolStripMenuItem.Name = "BusinessCaseToolStripMenuItem"
        Me.BusinessCaseToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.BusinessCaseToolStripMenuItem.Text = "Business Case"
        '
        'OrganizationToolStripMenuItem
        '
        Me.OrganizationToolStripMenuItem.Name = "OrganizationToolStripMenuItem"
        Me.OrganizationToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.OrganizationToolStripMenuItem.Text = "Organisation"
        '
        'QualityToolStripMenuItem
        '
        Me.QualityToolStripMenuItem.Name = "QualityToolStripMenuItem"
        Me.QualityToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.QualityToolStripMenuItem.Text = "Qualität"
        '
        'PlansToolStripMenuItem
        '
        Me.PlansToolStripMenuItem.Name = "PlansToolStripMenuItem"
        Me.PlansToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.PlansToolStripMenuItem.Text = "Pläne"
        '
        'RiskToolStripMenuItem
        '
        Me.RiskToolStripMenuItem.Name = "RiskToolStripMenuItem"
        Me.RiskToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RiskToolStripMenuItem.Text = "Risiken"
        '
        'ChageToolStripMenuItem
        '
        Me.ChageToolStripMenuItem.Name = "ChageToolStripMenuItem"
        Me.ChageToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ChageToolStripMenuItem.Text = "Änderungen"
        '
        'RogressToolStripMenuItem
        '
        Me.RogressToolStripMenuItem.Name = "RogressToolStripMenuItem"
        Me.RogressToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RogressToolStripMenuItem.Text = "Fortschritt"
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartingUpAProjectToolStripMenuItem, Me.DirectingAProjectToolStripMenuItem, Me.InitiatingAProjectToolStripMenuItem, Me.ControllingAStageToolStripMenuItem, Me.ManagingProductDeliveryToolStripMenuItem, Me.ManagingAStageBoundaryToolStripMenuItem, Me.ClosingAProjectToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Image = CType(resources.GetObject("ProcessToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        Me.ProcessToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ProcessToolStripMenuItem.Text = "Prozesse"
        Me.ProcessToolStripMenuItem.ToolTipText = "Jump directly to individual processes"
        '
        'StartingUpAProjectToolStripMenuItem
        '
        Me.StartingUpAProjectToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StartingUpAProjectToolStripMenuItem.Name = "StartingUpAProjectToolStripMenuItem"
        Me.StartingUpAProjectToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.StartingUpAProjectToolStripMenuItem.Text = "Vorbereiten eines Projekts"
        '
        'DirectingAProjectToolStripMenuItem
        '
        Me.DirectingAProjectToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DirectingAProjectToolStripMenuItem.Name = "DirectingAProjectToolStripMenuItem"
        Me.DirectingAProjectToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.DirectingAProjectToolStripMenuItem.Text = "lenken eines Projekts"
        '
        'InitiatingAProjectToolStripMenuItem
        '
        Me.InitiatingAProjectToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.InitiatingAProjectToolStripMenuItem.Name = "InitiatingAProjectToolStripMenuItem"
        Me.InitiatingAProjectToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.InitiatingAProjectToolStripMenuItem.Text = "Initiieren eines Projekts"
        '
        'ControllingAStageToolStripMenuItem
        '
        Me.ControllingAStageToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ControllingAStageToolStripMenuItem.Name = "ControllingAStageToolStripMenuItem"
        Me.ControllingAStageToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ControllingAStageToolStripMenuItem.Text = "Steuern einer Phase"
        '
        'ManagingProductDeliveryToolStripMenuItem
        '
        Me.ManagingProductDeliveryToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ManagingProductDeliveryToolStripMenuItem.Name = "ManagingProductDeliveryToolStripMenuItem"
        Me.ManagingProductDeliveryToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ManagingProductDeliveryToolStripMenuItem.Text = "Managen der Produktlieferung"
        '
        'ManagingAStageBoundaryToolStripMenuItem
        '
        Me.ManagingAStageBoundaryToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ManagingAStageBoundaryToolStripMenuItem.Name = "ManagingAStageBoundaryToolStripMenuItem"
        Me.ManagingAStageBoundaryToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ManagingAStageBoundaryToolStripMenuItem.Text = "Managen eines Phasenübergangs"
        '
        'ClosingAProjectToolStripMenuItem
        '
        Me.ClosingAProjectToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ClosingAProjectToolStripMenuItem.Name = "ClosingAProjectToolStripMenuItem"
        Me.ClosingAProjectToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ClosingAProjectToolStripMenuItem.Text = "Abschließen eines Projekts"
        '
        'ActivitiesToolStripMenuItem
        '
        Me.ActivitiesToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ActivitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartingUpAProjectToolStripMenuItem1, Me.DirectingAProjectToolStripMenuItem1, Me.InitiatingAProjectToolStripMenuItem1, Me.ControllingAStageToolStripMenuItem1, Me.ManagingProductDeliveryToolStripMenuItem1, Me.ManagingAStageBoundaryToolStripMenuItem1, Me.ClosingAProjectToolStripMenuItem1})
        Me.ActivitiesToolStripMenuItem.Image = CType(resources.GetObject("ActivitiesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ActivitiesToolStripMenuItem.Name = "ActivitiesToolStripMenuItem"
        Me.ActivitiesToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.ActivitiesToolStripMenuItem.Text = "Aktivitäten"
        Me.ActivitiesToolStripMenuItem.ToolTipText = "Access specific activities directly"
        '
        'StartingUpAProjectToolStripMenuItem1
        '
        Me.StartingUpAProjectToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppointTheExecutiveAndTheProjectManagerToolStripMenuItem, Me.CapturePreviousLessonsToolStripMenuItem, Me.DesignAndAppointTheProjectManagementTeamToolStripMenuItem, Me.PrepareTheOutlineBusinessCaseToolStripMenuItem, Me.SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem, Me.PlanTheInitiationStageToolStripMenuItem})
        Me.StartingUpAProjectToolStripMenuItem1.Name = "StartingUpAProjectToolStripMenuItem1"
        Me.StartingUpAProjectToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.StartingUpAProjectToolStripMenuItem1.Text = "Vorbereiten eines Projekts"
        '
        'AppointTheExecutiveAndTheProjectManagerToolStripMenuItem
        '
        Me.AppointTheExecutiveAndTheProjectManagerToolStripMenuItem.Name = "AppointTheExecutiveAndTheProjectManagerToolStripMenuItem"
        Me.AppointTheExecutiveAndTheProjectManagerToolStripMenuItem.Size = New System.Drawing.Size(475, 22)
        Me.AppointTheExecutiveAndTheProjectManagerToolStripMenuItem.Text = "Projektauftraggeber und Projektmanager"
        '
        'CapturePreviousLessonsToolStripMenuItem
        '
        Me.CapturePreviousLessonsToolStripMenuItem.Name = "CapturePreviousLessonsToolStripMenuItem"
        Me.CapturePreviousLessonsToolStripMenuItem.Size = New System.Drawing.Size(475, 22)
        Me.CapturePreviousLessonsToolStripMenuItem.Text = "Vorhandene Erfahrungen erfassen"
        '
        'DesignAndAppointTheProjectManagementTeamToolStripMenuItem
        '
        Me.DesignAndAppointTheProjectManagementTeamToolStripMenuItem.Name = "DesignAndAppointTheProjectManagementTeamToolStripMenuItem"
        Me.DesignAndAppointTheProjectManagementTeamToolStripMenuItem.Size = New System.Drawing.Size(475, 22)
        Me.DesignAndAppointTheProjectManagementTeamToolStripMenuItem.Text = "Projektmanagementteam entwerfen und ernennen"
        '
        'PrepareTheOutlineBusinessCaseToolStripMenuItem
        '
        Me.PrepareTheOutlineBusinessCaseToolStripMenuItem.Name = "PrepareTheOutlineBusinessCaseToolStripMenuItem"
        Me.PrepareTheOutlineBusinessCaseToolStripMenuItem.Size = New System.Drawing.Size(475, 22)
        Me.PrepareTheOutlineBusinessCaseToolStripMenuItem.Text = "Business Case-Entwurf erstellen"
        '
        'SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem
        '
        Me.SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem.Name = "SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem"
        Me.SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem.Size = New System.Drawing.Size(475, 22)
        Me.SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem.Text = "Projektlösungsansatz auswählen und Projektbeschreibung zusammenstellen"
        '
        'PlanTheInitiationStageToolStripMenuItem
        '
        Me.PlanTheInitiationStageToolStripMenuItem.Name = "PlanTheInitiationStageToolStripMenuItem"
        Me.PlanTheInitiationStageToolStripMenuItem.Size = New System.Drawing.Size(475, 22)
        Me.PlanTheInitiationStageToolStripMenuItem.Text = "Initiierungsphase planen"
        '
        'DirectingAProjectToolStripMenuItem1
        '
        Me.DirectingAProjectToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuthorizeInitiationToolStripMenuItem, Me.AuthorizeTheProjectToolStripMenuItem, Me.AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem, Me.GiveAdHocDirectionToolStripMenuItem, Me.AuthorizeProjectClosureToolStripMenuItem})
        Me.DirectingAProjectToolStripMenuItem1.Name = "DirectingAProjectToolStripMenuItem1"
        Me.DirectingAProjectToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.DirectingAProjectToolStripMenuItem1.Text = "lenken eines Projekts"
        '
        'AuthorizeInitiationToolStripMenuItem
        '
        Me.AuthorizeInitiationToolStripMenuItem.Name = "AuthorizeInitiationToolStripMenuItem"
        Me.AuthorizeInitiationToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AuthorizeInitiationToolStripMenuItem.Text = "Initiierung freigeben"
        '
        'AuthorizeTheProjectToolStripMenuItem
        '
        Me.AuthorizeTheProjectToolStripMenuItem.Name = "AuthorizeTheProjectToolStripMenuItem"
        Me.AuthorizeTheProjectToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AuthorizeTheProjectToolStripMenuItem.Text = "Projekt freigeben"
        '
        'AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem
        '
        Me.AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem.Name = "AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem"
        Me.AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem.Text = "Phasen- oder Ausnahmeplan freigeben"
        '
        'GiveAdHocDirectionToolStripMenuItem
        '
        Me.GiveAdHocDirectionToolStripMenuItem.Name = "GiveAdHocDirectionToolStripMenuItem"
        Me.GiveAdHocDirectionToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GiveAdHocDirectionToolStripMenuItem.Text = "Ad-hoc-Anweisungen geben"
        '
        'AuthorizeProjectClosureToolStripMenuItem
        '
        Me.AuthorizeProjectClosureToolStripMenuItem.Name = "AuthorizeProjectClosureToolStripMenuItem"
        Me.AuthorizeProjectClosureToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AuthorizeProjectClosureToolStripMenuItem.Text = "Projektabschluss freigeben"
        '
        'InitiatingAProjectToolStripMenuItem1
        '
        Me.InitiatingAProjectToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrepareTheRiskManagementStrategyToolStripMenuItem, Me.PrepareTheConfigurationManagementStrategyToolStripMenuItem, Me.PrepareTheQUalityManagementStrategyToolStripMenuItem, Me.PrepareTheCommunicationManagementStrategyToolStripMenuItem, Me.SetUpTheProjectControlsToolStripMenuItem, Me.CreateTheProjectPlanToolStripMenuItem, Me.RefineTheBusinessCaseToolStripMenuItem, Me.AssembleTheProjectInitiationDocumentToolStripMenuItem})
        Me.InitiatingAProjectToolStripMenuItem1.Name = "InitiatingAProjectToolStripMenuItem1"
        Me.InitiatingAProjectToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.InitiatingAProjectToolStripMenuItem1.Text = "Initiieren eines Projekts"
        '
        'PrepareTheRiskManagementStrategyToolStripMenuItem
        '
        Me.PrepareTheRiskManagementStrategyToolStripMenuItem.Name = "PrepareTheRiskManagementStrategyToolStripMenuItem"
        Me.PrepareTheRiskManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PrepareTheRiskManagementStrategyToolStripMenuItem.Text = "Risikomanagementstrategie erstellen"
        '
        'PrepareTheConfigurationManagementStrategyToolStripMenuItem
        '
        Me.PrepareTheConfigurationManagementStrategyToolStripMenuItem.Name = "PrepareTheConfigurationManagementStrategyToolStripMenuItem"
        Me.PrepareTheConfigurationManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PrepareTheConfigurationManagementStrategyToolStripMenuItem.Text = "Konfigurationsmanagementstrategie erstellen"
        '
        'PrepareTheQUalityManagementStrategyToolStripMenuItem
        '
        Me.PrepareTheQUalityManagementStrategyToolStripMenuItem.Name = "PrepareTheQUalityManagementStrategyToolStripMenuItem"
        Me.PrepareTheQUalityManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PrepareTheQUalityManagementStrategyToolStripMenuItem.Text = "Qualitätsmanagementstrategie erstellen"
        '
        'PrepareTheCommunicationManagementStrategyToolStripMenuItem
        '
        Me.PrepareTheCommunicationManagementStrategyToolStripMenuItem.Name = "PrepareTheCommunicationManagementStrategyToolStripMenuItem"
        Me.PrepareTheCommunicationManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PrepareTheCommunicationManagementStrategyToolStripMenuItem.Text = "Komm un i kationsmanagementstrateg ie erstellen"
        '
        'SetUpTheProjectControlsToolStripMenuItem
        '
        Me.SetUpTheProjectControlsToolStripMenuItem.Name = "SetUpTheProjectControlsToolStripMenuItem"
        Me.SetUpTheProjectControlsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.SetUpTheProjectControlsToolStripMenuItem.Text = "Projektsteuerungsmittel einrichten"
        '
        'CreateTheProjectPlanToolStripMenuItem
        '
        Me.CreateTheProjectPlanToolStripMenuItem.Name = "CreateTheProjectPlanToolStripMenuItem"
        Me.CreateTheProjectPlanToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.CreateTheProjectPlanToolStripMenuItem.Text = "Projektplan erstellen"
        '
        'RefineTheBusinessCaseToolStripMenuItem
        '
        Me.RefineTheBusinessCaseToolStripMenuItem.Name = "RefineTheBusinessCaseToolStripMenuItem"
        Me.RefineTheBusinessCaseToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.RefineTheBusinessCaseToolStripMenuItem.Text = "Business Case verfeinern"
        '
        'AssembleTheProjectInitiationDocumentToolStripMenuItem
        '
        Me.AssembleTheProjectInitiationDocumentToolStripMenuItem.Name = "AssembleTheProjectInitiationDocumentToolStripMenuItem"
        Me.AssembleTheProjectInitiationDocumentToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.AssembleTheProjectInitiationDocumentToolStripMenuItem.Text = "Projektleitdokumentation zusammenstellen"
        '
        'ControllingAStageToolStripMenuItem1
        '
        Me.ControllingAStageToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuthorizeAWorkPackageToolStripMenuItem, Me.ReviewWorkPackageStatusToolStripMenuItem, Me.ReceiveAToolStripMenuItem, Me.ReviewTheStageStatusToolStripMenuItem, Me.ReportHighlightsToolStripMenuItem, Me.CaptureAndExamineIssuesAndRisksToolStripMenuItem, Me.EscalateIssuesAndRisksToolStripMenuItem, Me.AssembleTheProjectInititaionDocumentToolStripMenuItem})
        Me.ControllingAStageToolStripMenuItem1.Name = "ControllingAStageToolStripMenuItem1"
        Me.ControllingAStageToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.ControllingAStageToolStripMenuItem1.Text = "Steuern einer Phase"
        '
        'AuthorizeAWorkPackageToolStripMenuItem
        '
        Me.AuthorizeAWorkPackageToolStripMenuItem.Name = "AuthorizeAWorkPackageToolStripMenuItem"
        Me.AuthorizeAWorkPackageToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.AuthorizeAWorkPackageToolStripMenuItem.Text = "Arbeitspaket freigeben"
        '
        'ReviewWorkPackageStatusToolStripMenuItem
        '
        Me.ReviewWorkPackageStatusToolStripMenuItem.Name = "ReviewWorkPackageStatusToolStripMenuItem"
        Me.ReviewWorkPackageStatusToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.ReviewWorkPackageStatusToolStripMenuItem.Text = "Status eines Arbeitspakets prüfen"
        '
        'ReceiveAToolStripMenuItem
        '
        Me.ReceiveAToolStripMenuItem.Name = "ReceiveAToolStripMenuItem"
        Me.ReceiveAToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.ReceiveAToolStripMenuItem.Text = "Abgeschlossene Arbeitspakete entgegennehmen"
        '
        'ReviewTheStageStatusToolStripMenuItem
        '
        Me.ReviewTheStageStatusToolStripMenuItem.Name = "ReviewTheStageStatusToolStripMenuItem"
        Me.ReviewTheStageStatusToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.ReviewTheStageStatusToolStripMenuItem.Text = "Phasenstatus prüfen"
        '
        'ReportHighlightsToolStripMenuItem
        '
        Me.ReportHighlightsToolStripMenuItem.Name = "ReportHighlightsToolStripMenuItem"
        Me.ReportHighlightsToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.ReportHighlightsToolStripMenuItem.Text = "Über Projektstatus berichten"
        '
        'CaptureAndExamineIssuesAndRisksToolStripMenuItem
        '
        Me.CaptureAndExamineIssuesAndRisksToolStripMenuItem.Name = "CaptureAndExamineIssuesAndRisksToolStripMenuItem"
        Me.CaptureAndExamineIssuesAndRisksToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.CaptureAndExamineIssuesAndRisksToolStripMenuItem.Text = "Offene Punkte und Risiken erfassen und untersuchen"
        '
        'EscalateIssuesAndRisksToolStripMenuItem
        '
        Me.EscalateIssuesAndRisksToolStripMenuItem.Name = "EscalateIssuesAndRisksToolStripMenuItem"
        Me.EscalateIssuesAndRisksToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.EscalateIssuesAndRisksToolStripMenuItem.Text = "Offene Punkte und Risiken eskalieren"
        '
        'AssembleTheProjectInititaionDocumentToolStripMenuItem
        '
        Me.AssembleTheProjectInititaionDocumentToolStripMenuItem.Name = "AssembleTheProjectInititaionDocumentToolStripMenuItem"
        Me.AssembleTheProjectInititaionDocumentToolStripMenuItem.Size = New System.Drawing.Size(353, 22)
        Me.AssembleTheProjectInititaionDocumentToolStripMenuItem.Text = "Korrekturmaßnahme einleiten"
        '
        'ManagingProductDeliveryToolStripMenuItem1
        '
        Me.ManagingProductDeliveryToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcceptAWorkPackageToolStripMenuItem, Me.ExecuteAWorkPackageToolStripMenuItem, Me.DeliverAWorkPackageToolStripMenuItem})
        Me.ManagingProductDeliveryToolStripMenuItem1.Name = "ManagingProductDeliveryToolStripMenuItem1"
        Me.ManagingProductDeliveryToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.ManagingProductDeliveryToolStripMenuItem1.Text = "Managen der Produktlieferung"
        '
        'AcceptAWorkPackageToolStripMenuItem
        '
        Me.AcceptAWorkPackageToolStripMenuItem.Name = "AcceptAWorkPackageToolStripMenuItem"
        Me.AcceptAWorkPackageToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AcceptAWorkPackageToolStripMenuItem.Text = "Arbeitspaket annehmen"
        '
        'ExecuteAWorkPackageToolStripMenuItem
        '
        Me.ExecuteAWorkPackageToolStripMenuItem.Name = "ExecuteAWorkPackageToolStripMenuItem"
        Me.ExecuteAWorkPackageToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExecuteAWorkPackageToolStripMenuItem.Text = "Arbeitspaket ausführen"
        '
        'DeliverAWorkPackageToolStripMenuItem
        '
        Me.DeliverAWorkPackageToolStripMenuItem.Name = "DeliverAWorkPackageToolStripMenuItem"
        Me.DeliverAWorkPackageToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DeliverAWorkPackageToolStripMenuItem.Text = "Arbeitspaket abliefern"
        '
        'ManagingAStageBoundaryToolStripMenuItem1
        '
        Me.ManagingAStageBoundaryToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlanTheNextStageToolStripMenuItem, Me.UpdateTheProjectPlanToolStripMenuItem, Me.UpdateTheBusinessCaseToolStripMenuItem, Me.ReportStageEndToolStripMenuItem, Me.ProduceAnExceptionPlanToolStripMenuItem})
        Me.ManagingAStageBoundaryToolStripMenuItem1.Name = "ManagingAStageBoundaryToolStripMenuItem1"
        Me.ManagingAStageBoundaryToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.ManagingAStageBoundaryToolStripMenuItem1.Text = "Managen eines Phasenübergangs"
        '
        'PlanTheNextStageToolStripMenuItem
        '
        Me.PlanTheNextStageToolStripMenuItem.Name = "PlanTheNextStageToolStripMenuItem"
        Me.PlanTheNextStageToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PlanTheNextStageToolStripMenuItem.Text = "Nächste Phase planen"
        '
        'UpdateTheProjectPlanToolStripMenuItem
        '
        Me.UpdateTheProjectPlanToolStripMenuItem.Name = "UpdateTheProjectPlanToolStripMenuItem"
        Me.UpdateTheProjectPlanToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.UpdateTheProjectPlanToolStripMenuItem.Text = "Projektplan aktualisieren"
        '
        'UpdateTheBusinessCaseToolStripMenuItem
        '
        Me.UpdateTheBusinessCaseToolStripMenuItem.Name = "UpdateTheBusinessCaseToolStripMenuItem"
        Me.UpdateTheBusinessCaseToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.UpdateTheBusinessCaseToolStripMenuItem.Text = "Business Case aktualisieren"
        '
        'ReportStageEndToolStripMenuItem
        '
        Me.ReportStageEndToolStripMenuItem.Name = "ReportStageEndToolStripMenuItem"
        Me.ReportStageEndToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ReportStageEndToolStripMenuItem.Text = "Über Phasenabschluss berichten"
        '
        'ProduceAnExceptionPlanToolStripMenuItem
        '
        Me.ProduceAnExceptionPlanToolStripMenuItem.Name = "ProduceAnExceptionPlanToolStripMenuItem"
        Me.ProduceAnExceptionPlanToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ProduceAnExceptionPlanToolStripMenuItem.Text = "Ausnahmeplan erstellen"
        '
        'ClosingAProjectToolStripMenuItem1
        '
        Me.ClosingAProjectToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreparePlannedClosureToolStripMenuItem, Me.PreparePrematureClosureToolStripMenuItem, Me.HandOverProductsToolStripMenuItem, Me.EvaluateTheProjectToolStripMenuItem, Me.RecommendProjectClosureToolStripMenuItem})
        Me.ClosingAProjectToolStripMenuItem1.Name = "ClosingAProjectToolStripMenuItem1"
        Me.ClosingAProjectToolStripMenuItem1.Size = New System.Drawing.Size(251, 22)
        Me.ClosingAProjectToolStripMenuItem1.Text = "Abschließen eines Projekts"
        '
        'PreparePlannedClosureToolStripMenuItem
        '
        Me.PreparePlannedClosureToolStripMenuItem.Name = "PreparePlannedClosureToolStripMenuItem"
        Me.PreparePlannedClosureToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.PreparePlannedClosureToolStripMenuItem.Text = "Planmäßigen Abschluss vorbereiten"
        '
        'PreparePrematureClosureToolStripMenuItem
        '
        Me.PreparePrematureClosureToolStripMenuItem.Name = "PreparePrematureClosureToolStripMenuItem"
        Me.PreparePrematureClosureToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.PreparePrematureClosureToolStripMenuItem.Text = "Vorzeitigen Abschluss vorbereiten"
        '
        'HandOverProductsToolStripMenuItem
        '
        Me.HandOverProductsToolStripMenuItem.Name = "HandOverProductsToolStripMenuItem"
        Me.HandOverProductsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.HandOverProductsToolStripMenuItem.Text = "Produkte übergeben"
        '
        'EvaluateTheProjectToolStripMenuItem
        '
        Me.EvaluateTheProjectToolStripMenuItem.Name = "EvaluateTheProjectToolStripMenuItem"
        Me.EvaluateTheProjectToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.EvaluateTheProjectToolStripMenuItem.Text = "Projekt bewerten"
        '
        'RecommendProjectClosureToolStripMenuItem
        '
        Me.RecommendProjectClosureToolStripMenuItem.Name = "RecommendProjectClosureToolStripMenuItem"
        Me.RecommendProjectClosureToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.RecommendProjectClosureToolStripMenuItem.Text = "Projektabschluss empfehlen"
        '
        'AppendicesToolStripMenuItem
        '
        Me.AppendicesToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AppendicesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductDescriptionToolStripMenuItem, Me.GovernanceToolStripMenuItem, Me.RolesResponsibilitiesToolStripMenuItem, Me.ProductsBasedPlanningToolStripMenuItem, Me.HealthCheckToolStripMenuItem, Me.GlossaryToolStripMenuItem})
        Me.AppendicesToolStripMenuItem.Name = "AppendicesToolStripMenuItem"
        Me.AppendicesToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.AppendicesToolStripMenuItem.Text = "Anhang"
        Me.AppendicesToolStripMenuItem.ToolTipText = "Appendix documents including Product Decriptions etc"
        '
        'ProductDescriptionToolStripMenuItem
        '
        Me.ProductDescriptionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BaselineToolStripMenuItem, Me.RecordsToolStripMenuItem, Me.ReportsToolStripMenuItem})
        Me.ProductDescriptionToolStripMenuItem.Name = "ProductDescriptionToolStripMenuItem"
        Me.ProductDescriptionToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ProductDescriptionToolStripMenuItem.Text = "Vorlagen für Produktbeschreibungen"
        '
        'BaselineToolStripMenuItem
        '
        Me.BaselineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A1BenefitsReviewPlanToolStripMenuItem, Me.A2BusinessCaseToolStripMenuItem, Me.A4CommunicationManagementStrategyToolStripMenuItem, Me.A6ConfigurationManagementStrategyToolStripMenuItem, Me.A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem, Me.A17ProductDescritionToolStripMenuItem, Me.A19ProjectBriefToolStripMenuItem, Me.A20ProjectInitiationDocumentationToolStripMenuItem, Me.A21ProjectProductDescriptionToolStripMenuItem, Me.A22QualityManagementStrategyToolStripMenuItem, Me.A24RiskManagementStrategyToolStripMenuItem, Me.A26WorkAckageToolStripMenuItem})
        Me.BaselineToolStripMenuItem.Name = "BaselineToolStripMenuItem"
        Me.BaselineToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.BaselineToolStripMenuItem.Text = "Baseline"
        '
        'A1BenefitsReviewPlanToolStripMenuItem
        '
        Me.A1BenefitsReviewPlanToolStripMenuItem.Name = "A1BenefitsReviewPlanToolStripMenuItem"
        Me.A1BenefitsReviewPlanToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A1BenefitsReviewPlanToolStripMenuItem.Text = "A.1 Nutzenrevisionsplan"
        '
        'A2BusinessCaseToolStripMenuItem
        '
        Me.A2BusinessCaseToolStripMenuItem.Name = "A2BusinessCaseToolStripMenuItem"
        Me.A2BusinessCaseToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A2BusinessCaseToolStripMenuItem.Text = "A.2 Business Case"
        '
        'A4CommunicationManagementStrategyToolStripMenuItem
        '
        Me.A4CommunicationManagementStrategyToolStripMenuItem.Name = "A4CommunicationManagementStrategyToolStripMenuItem"
        Me.A4CommunicationManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A4CommunicationManagementStrategyToolStripMenuItem.Text = "A.4 Kommunikationsmanagementstrategie"
        '
        'A6ConfigurationManagementStrategyToolStripMenuItem
        '
        Me.A6ConfigurationManagementStrategyToolStripMenuItem.Name = "A6ConfigurationManagementStrategyToolStripMenuItem"
        Me.A6ConfigurationManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A6ConfigurationManagementStrategyToolStripMenuItem.Text = "A.6 Konfigurationsmanagementstrategie"
        '
        'A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem
        '
        Me.A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem.Name = "A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem"
        Me.A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A16PlancoversProjectStageAndOptionallyTeamToolStripMenuItem.Text = "A.16 Plan"
        '
        'A17ProductDescritionToolStripMenuItem
        '
        Me.A17ProductDescritionToolStripMenuItem.Name = "A17ProductDescritionToolStripMenuItem"
        Me.A17ProductDescritionToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A17ProductDescritionToolStripMenuItem.Text = "A.17 Produktbeschreibung"
        '
        'A19ProjectBriefToolStripMenuItem
        '
        Me.A19ProjectBriefToolStripMenuItem.Name = "A19ProjectBriefToolStripMenuItem"
        Me.A19ProjectBriefToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A19ProjectBriefToolStripMenuItem.Text = "A.19 Projektbeschreibung"
        '
        'A20ProjectInitiationDocumentationToolStripMenuItem
        '
        Me.A20ProjectInitiationDocumentationToolStripMenuItem.Name = "A20ProjectInitiationDocumentationToolStripMenuItem"
        Me.A20ProjectInitiationDocumentationToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A20ProjectInitiationDocumentationToolStripMenuItem.Text = "A.20 Projektleitdokumentation"
        '
        'A21ProjectProductDescriptionToolStripMenuItem
        '
        Me.A21ProjectProductDescriptionToolStripMenuItem.Name = "A21ProjectProductDescriptionToolStripMenuItem"
        Me.A21ProjectProductDescriptionToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A21ProjectProductDescriptionToolStripMenuItem.Text = "A.21 Produktbeschreibung des Projektendprodukts"
        '
        'A22QualityManagementStrategyToolStripMenuItem
        '
        Me.A22QualityManagementStrategyToolStripMenuItem.Name = "A22QualityManagementStrategyToolStripMenuItem"
        Me.A22QualityManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A22QualityManagementStrategyToolStripMenuItem.Text = "A.22 Qualitätsmanagementstrategie"
        '
        'A24RiskManagementStrategyToolStripMenuItem
        '
        Me.A24RiskManagementStrategyToolStripMenuItem.Name = "A24RiskManagementStrategyToolStripMenuItem"
        Me.A24RiskManagementStrategyToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A24RiskManagementStrategyToolStripMenuItem.Text = "A.24 Risikomanagementstrategie"
        '
        'A26WorkAckageToolStripMenuItem
        '
        Me.A26WorkAckageToolStripMenuItem.Name = "A26WorkAckageToolStripMenuItem"
        Me.A26WorkAckageToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.A26WorkAckageToolStripMenuItem.Text = "A.26 Arbeitspaket"
        '
        'RecordsToolStripMenuItem
        '
        Me.RecordsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A5ConfigurationItemRecordsToolStripMenuItem, Me.A7DailyLogToolStripMenuItem, Me.A12IssueRegisterToolStripMenuItem, Me.A14LessonsLogToolStripMenuItem, Me.A23QualityRegisterToolStripMenuItem, Me.A25RiskRegisterToolStripMenuItem})
        Me.RecordsToolStripMenuItem.Name = "RecordsToolStripMenuItem"
        Me.RecordsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RecordsToolStripMenuItem.Text = "Aufzeichnungen"
        '
        'A5ConfigurationItemRecordsToolStripMenuItem
        '
        Me.A5ConfigurationItemRecordsToolStripMenuItem.Name = "A5ConfigurationItemRecordsToolStripMenuItem"
        Me.A5ConfigurationItemRecordsToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.A5ConfigurationItemRecordsToolStripMenuItem.Text = "A.5 Konfigurationsdatensatz"
        '
        'A7DailyLogToolStripMenuItem
        '
        Me.A7DailyLogToolStripMenuItem.Name = "A7DailyLogToolStripMenuItem"
        Me.A7DailyLogToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.A7DailyLogToolStripMenuItem.Text = "A.7 Projekttagebuch"
        '
        'A12IssueRegisterToolStripMenuItem
        '
        Me.A12IssueRegisterToolStripMenuItem.Name = "A12IssueRegisterToolStripMenuItem"
        Me.A12IssueRegisterToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.A12IssueRegisterToolStripMenuItem.Text = "A.12 Register offener Punkte"
        '
        'A14LessonsLogToolStripMenuItem
        '
        Me.A14LessonsLogToolStripMenuItem.Name = "A14LessonsLogToolStripMenuItem"
        Me.A14LessonsLogToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.A14LessonsLogToolStripMenuItem.Text = "A.14 Erfahrungsprotokoll"
        '
        'A23QualityRegisterToolStripMenuItem
        '
        Me.A23QualityRegisterToolStripMenuItem.Name = "A23QualityRegisterToolStripMenuItem"
        Me.A23QualityRegisterToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.A23QualityRegisterToolStripMenuItem.Text = "A.23 Qualitätsregister"
        '
        'A25RiskRegisterToolStripMenuItem
        '
        Me.A25RiskRegisterToolStripMenuItem.Name = "A25RiskRegisterToolStripMenuItem"
        Me.A25RiskRegisterToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.A25RiskRegisterToolStripMenuItem.Text = "A.25 Risikoregister"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckpointReportToolStripMenuItem, Me.A8EndProjectReportToolStripMenuItem, Me.A9EndStageReportToolStripMenuItem, Me.A10ExcepionReportToolStripMenuItem, Me.A11HighlightReportToolStripMenuItem, Me.A1ToolStripMenuItem, Me.A15LessonsReportToolStripMenuItem, Me.A18ProductStatusAccountToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ReportsToolStripMenuItem.Text = "Berichte"
        '
        'CheckpointReportToolStripMenuItem
        '
        Me.CheckpointReportToolStripMenuItem.Name = "CheckpointReportToolStripMenuItem"
        Me.CheckpointReportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CheckpointReportToolStripMenuItem.Text = "A.3 Teamstatusbericht"
        '
        'A8EndProjectReportToolStripMenuItem
        '
        Me.A8EndProjectReportToolStripMenuItem.Name = "A8EndProjectReportToolStripMenuItem"
        Me.A8EndProjectReportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A8EndProjectReportToolStripMenuItem.Text = "A.8 Projektabschlussbericht"
        '
        'A9EndStageReportToolStripMenuItem
        '
        Me.A9EndStageReportToolStripMenuItem.Name = "A9EndStageReportToolStripMenuItem"
        Me.A9EndStageReportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A9EndStageReportToolStripMenuItem.Text = "A.9 Phasenabschlussbericht"
        '
        'A10ExcepionReportToolStripMenuItem
        '
        Me.A10ExcepionReportToolStripMenuItem.Name = "A10ExcepionReportToolStripMenuItem"
        Me.A10ExcepionReportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A10ExcepionReportToolStripMenuItem.Text = "A.10 Ausnahmebericht"
        '
        'A11HighlightReportToolStripMenuItem
        '
        Me.A11HighlightReportToolStripMenuItem.Name = "A11HighlightReportToolStripMenuItem"
        Me.A11HighlightReportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A11HighlightReportToolStripMenuItem.Text = "A.11 Projektstatusbericht"
        '
        'A1ToolStripMenuItem
        '
        Me.A1ToolStripMenuItem.Name = "A1ToolStripMenuItem"
        Me.A1ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A1ToolStripMenuItem.Text = "A.13 Offener-Punkt-Bericht"
        '
        'A15LessonsReportToolStripMenuItem
        '
        Me.A15LessonsReportToolStripMenuItem.Name = "A15LessonsReportToolStripMenuItem"
        Me.A15LessonsReportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A15LessonsReportToolStripMenuItem.Text = "A.15 Erfahrungsbericht"
        '
        'A18ProductStatusAccountToolStripMenuItem
        '
        Me.A18ProductStatusAccountToolStripMenuItem.Name = "A18ProductStatusAccountToolStripMenuItem"
        Me.A18ProductStatusAccountToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.A18ProductStatusAccountToolStripMenuItem.Text = "A.18 Produktstatusauskunft"
        '
        'GovernanceToolStripMenuItem
        '
        Me.GovernanceToolStripMenuItem.Name = "GovernanceToolStripMenuItem"
        Me.GovernanceToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.GovernanceToolStripMenuItem.Text = "Governance"
        '
        'RolesResponsibilitiesToolStripMenuItem
        '
        Me.RolesResponsibilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectBoardToolStripMenuItem, Me.ExecutiveToolStripMenuItem, Me.SeniorUserToolStripMenuItem, Me.SeniorSupplierToolStripMenuItem, Me.ProjectManagerToolStripMenuItem, Me.TeamManagerToolStripMenuItem, Me.ProjectAssuranceToolStripMenuItem, Me.ChangeAuthorityToolStripMenuItem, Me.ProjectSupporToolStripMenuItem})
        Me.RolesResponsibilitiesToolStripMenuItem.Name = "RolesResponsibilitiesToolStripMenuItem"
        Me.RolesResponsibilitiesToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.RolesResponsibilitiesToolStripMenuItem.Text = "Rollen und Verantwortlichkeiten"
        '
        'ProjectBoardToolStripMenuItem
        '
        Me.ProjectBoardToolStripMenuItem.Name = "ProjectBoardToolStripMenuItem"
        Me.ProjectBoardToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ProjectBoardToolStripMenuItem.Text = "Lenkungsausschuss"
        '
        'ExecutiveToolStripMenuItem
        '
        Me.ExecutiveToolStripMenuItem.Name = "ExecutiveToolStripMenuItem"
        Me.ExecutiveToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ExecutiveToolStripMenuItem.Text = "Auftraggeber"
        '
        'SeniorUserToolStripMenuItem
        '
        Me.SeniorUserToolStripMenuItem.Name = "SeniorUserToolStripMenuItem"
        Me.SeniorUserToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SeniorUserToolStripMenuItem.Text = "Benutzervertreter"
        '
        'SeniorSupplierToolStripMenuItem
        '
        Me.SeniorSupplierToolStripMenuItem.Name = "SeniorSupplierToolStripMenuItem"
        Me.SeniorSupplierToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SeniorSupplierToolStripMenuItem.Text = "Lieferantenvertreter"
        '
        'ProjectManagerToolStripMenuItem
        '
        Me.ProjectManagerToolStripMenuItem.Name = "ProjectManagerToolStripMenuItem"
        Me.ProjectManagerToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ProjectManagerToolStripMenuItem.Text = "Projektmanager"
        '
        'TeamManagerToolStripMenuItem
        '
        Me.TeamManagerToolStripMenuItem.Name = "TeamManagerToolStripMenuItem"
        Me.TeamManagerToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.TeamManagerToolStripMenuItem.Text = "Teammanager"
        '
        'ProjectAssuranceToolStripMenuItem
        '
        Me.ProjectAssuranceToolStripMenuItem.Name = "ProjectAssuranceToolStripMenuItem"
        Me.ProjectAssuranceToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ProjectAssuranceToolStripMenuItem.Text = "Projektsicherung"
        '
        'ChangeAuthorityToolStripMenuItem
        '
        Me.ChangeAuthorityToolStripMenuItem.Name = "ChangeAuthorityToolStripMenuItem"
        Me.ChangeAuthorityToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ChangeAuthorityToolStripMenuItem.Text = "Änderungsausschuss"
        '
        'ProjectSupporToolStripMenuItem
        '
        Me.ProjectSupporToolStripMenuItem.Name = "ProjectSupporToolStripMenuItem"
        Me.ProjectSupporToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ProjectSupporToolStripMenuItem.Text = "Projektu nterstützung"
        '
        'ProductsBasedPlanningToolStripMenuItem
        '
        Me.ProductsBasedPlanningToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScenarioToolStripMenuItem, Me.ExampleOfAProductDescriptionToolStripMenuItem, Me.ExamplesOfAProductBreakdownStructureToolStripMenuItem, Me.ExampleOfAProductDescriptionToolStripMenuItem1, Me.ProductFlowDiagramToolStripMenuItem})
        Me.ProductsBasedPlanningToolStripMenuItem.Name = "ProductsBasedPlanningToolStripMenuItem"
        Me.ProductsBasedPlanningToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ProductsBasedPlanningToolStripMenuItem.Text = "Produktbasierte Planung Beispiel"
        '
        'ScenarioToolStripMenuItem
        '
        Me.ScenarioToolStripMenuItem.Name = "ScenarioToolStripMenuItem"
        Me.ScenarioToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ScenarioToolStripMenuItem.Text = "Szenario"
        '
        'ExampleOfAProductDescriptionToolStripMenuItem
        '
        Me.ExampleOfAProductDescriptionToolStripMenuItem.Name = "ExampleOfAProductDescriptionToolStripMenuItem"
        Me.ExampleOfAProductDescriptionToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ExampleOfAProductDescriptionToolStripMenuItem.Text = "Beispiel der Produktbeeschreibung"
        '
        'ExamplesOfAProductBreakdownStructureToolStripMenuItem
        '
        Me.ExamplesOfAProductBreakdownStructureToolStripMenuItem.Name = "ExamplesOfAProductBreakdownStructureToolStripMenuItem"
        Me.ExamplesOfAProductBreakdownStructureToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ExamplesOfAProductBreakdownStructureToolStripMenuItem.Text = "Beispiel eines Produktstrukturplans"
        '
        'ExampleOfAProductDescriptionToolStripMenuItem1
        '
        Me.ExampleOfAProductDescriptionToolStripMenuItem1.Name = "ExampleOfAProductDescriptionToolStripMenuItem1"
        Me.ExampleOfAProductDescriptionToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.ExampleOfAProductDescriptionToolStripMenuItem1.Text = "Beispiel einer Produktbedchreibung"
        '
        'ProductFlowDiagramToolStripMenuItem
        '
        Me.ProductFlowDiagramToolStripMenuItem.Name = "ProductFlowDiagramToolStripMenuItem"
        Me.ProductFlowDiagramToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ProductFlowDiagramToolStripMenuItem.Text = "Produktflussdiagramm"
        '
        'HealthCheckToolStripMenuItem
        '
        Me.HealthCheckToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartingUpAProjectToolStripMenuItem2, Me.DirectingAProjectToolStripMenuItem2, Me.InitiatingAProjectToolStripMenuItem2, Me.ControllingAStageToolStripMenuItem2, Me.ManagingProductDeliveryToolStripMenuItem2, Me.ManagingAStageBoundaryToolStripMenuItem2, Me.ClosingAProjectToolStripMenuItem2})
        Me.HealthCheckToolStripMenuItem.Name = "HealthCheckToolStripMenuItem"
        Me.HealthCheckToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.HealthCheckToolStripMenuItem.Text = "Health Check"
        '
        'StartingUpAProjectToolStripMenuItem2
        '
        Me.StartingUpAProjectToolStripMenuItem2.Name = "StartingUpAProjectToolStripMenuItem2"
        Me.StartingUpAProjectToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.StartingUpAProjectToolStripMenuItem2.Text = "Vorbereiten eines Projekts"
        '
        'DirectingAProjectToolStripMenuItem2
        '
        Me.DirectingAProjectToolStripMenuItem2.Name = "DirectingAProjectToolStripMenuItem2"
        Me.DirectingAProjectToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.DirectingAProjectToolStripMenuItem2.Text = "lenken eines Projekts"
        '
        'InitiatingAProjectToolStripMenuItem2
        '
        Me.InitiatingAProjectToolStripMenuItem2.Name = "InitiatingAProjectToolStripMenuItem2"
        Me.InitiatingAProjectToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.InitiatingAProjectToolStripMenuItem2.Text = "Initiieren eines Projekts"
        '
        'ControllingAStageToolStripMenuItem2
        '
        Me.ControllingAStageToolStripMenuItem2.Name = "ControllingAStageToolStripMenuItem2"
        Me.ControllingAStageToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.ControllingAStageToolStripMenuItem2.Text = "Steuern einer Phase"
        '
        'ManagingProductDeliveryToolStripMenuItem2
        '
        Me.ManagingProductDeliveryToolStripMenuItem2.Name = "ManagingProductDeliveryToolStripMenuItem2"
        Me.ManagingProductDeliveryToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.ManagingProductDeliveryToolStripMenuItem2.Text = "Managen der Produktlieferung"
        '
        'ManagingAStageBoundaryToolStripMenuItem2
        '
        Me.ManagingAStageBoundaryToolStripMenuItem2.Name = "ManagingAStageBoundaryToolStripMenuItem2"
        Me.ManagingAStageBoundaryToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.ManagingAStageBoundaryToolStripMenuItem2.Text = "Managen eines Phasenübergangs"
        '
        'ClosingAProjectToolStripMenuItem2
        '
        Me.ClosingAProjectToolStripMenuItem2.Name = "ClosingAProjectToolStripMenuItem2"
        Me.ClosingAProjectToolStripMenuItem2.Size = New System.Drawing.Size(251, 22)
        Me.ClosingAProjectToolStripMenuItem2.Text = "Abschließen eines Projekts"
        '
        'GlossaryToolStripMenuItem
        '
        Me.GlossaryToolStripMenuItem.Name = "GlossaryToolStripMenuItem"
        Me.GlossaryToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.GlossaryToolStripMenuItem.Text = "Glossar"
        '
        'frmOGCTpane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(425, 782)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmOGCTpane"
        Me.Text = "frmOGCTpane"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
