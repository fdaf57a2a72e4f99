' Maps each guidance menu item to a page path. Every handler joins the shared template root
' `Connect.strProjectTemplates`, the current `My.Settings.Language` and a fixed page name, then
' assigns the result to `Connect.OTPOPV2.ogcBrowser`. None of the handlers keeps state of its own.
' Both inputs are read at click time, so a language change takes effect on the next click with no
' rewiring. Top-level items use pages 12 to 18, and sub-items use pages named parent-4-n.
Partial Public Class frmOGCTpane
    Inherits System.Windows.Forms.Form

#Region "Menu Item Clicks"

#Region "Strap Line"

    ''' <summary>
    ''' The path is built by plain string concatenation, and nothing is inserted between the root
    ''' and the language. With a root of "C:\T\" and a language of "en", the result is
    ''' "C:\T\en\Guidance Templates\12.html". The root must therefore end with its own separator, or
    ''' the language name runs into the last folder name. Any display after the assignment depends
    ''' on how `ogcBrowser` handles it.
    ''' </summary>
    Private Sub StartingUpAProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartingUpAProjectToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12.html"

    End Sub


    ''' <summary>
    ''' Top-level page numbers rise by one per item in menu order, from 12 here to 18 for closing. A
    ''' new item inserted between existing ones needs a page number chosen by hand, because no
    ''' handler derives it from its position.
    ''' </summary>
    Private Sub DirectingAProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectingAProjectToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\13.html"

    End Sub

    ''' <summary>
    ''' The same pattern gives page 14. This number is also the parent prefix of the pages in the
    ''' SO3 region below, so the two must stay in step if pages are renumbered.
    ''' </summary>
    Private Sub InitiatingAProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitiatingAProjectToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14.html"

    End Sub

    ''' <summary>
    ''' Page 15 is the parent prefix of the pages in the SO5 region.
    ''' </summary>
    Private Sub ControllingAStageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControllingAStageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15.html"

    End Sub

    Private Sub ManagingProductDeliveryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManagingProductDeliveryToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\16.html"

    End Sub

    ''' <summary>
    ''' Each handler is bound through `Handles`, which requires the menu item to be a `WithEvents`
    ''' field of this form. Renaming the field without renaming it here stops the file from
    ''' compiling.
    ''' </summary>
    Private Sub ManagingAStageBoundaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManagingAStageBoundaryToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\17.html"
    End Sub

    ''' <summary>
    ''' The last top-level page is 18. In this file, only parents 12 to 15 have sub-pages.
    ''' </summary>
    Private Sub ClosingAProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClosingAProjectToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\18.html"
    End Sub


#End Region

#Region "SO1"

    ''' <summary>
    ''' Sub-item pages add "-4-" and a running index to the parent's number, so the first sub-item
    ''' under page 12 opens "12-4-1.html". The index restarts at 1 for each parent.
    ''' </summary>
    Private Sub AppointTheExecutiveAndTheProjectManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppointTheExecutiveAndTheProjectManagerToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12-4-1.html"

    End Sub

    ''' <summary>
    ''' The index here is 2, the second sub-item under page 12.
    ''' </summary>
    Private Sub CapturePreviousLessonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CapturePreviousLessonsToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12-4-2.html"

    End Sub

    Private Sub DesignAndAppointTheProjectManagementTeamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignAndAppointTheProjectManagementTeamToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12-4-3.html"

    End Sub

    ''' <summary>
    ''' The blank line before the assignment has no effect on behaviour.
    ''' </summary>
    Private Sub PrepareTheOutlineBusinessCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareTheOutlineBusinessCaseToolStripMenuItem.Click

        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12-4-4.html"

    End Sub

    ''' <summary>
    ''' This is the fifth sub-item under page 12.
    ''' </summary>
    Private Sub SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectTheProjectApproachAndAssembleTheProjectBriefToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12-4-5.html"

    End Sub

    ''' <summary>
    ''' This is the sixth and last sub-item under page 12. A new item here would take "12-4-7.html".
    ''' </summary>
    Private Sub PlanTheInitiationStageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlanTheInitiationStageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\12-4-6.html"

    End Sub

#End Region

#Region "SO2"

    ''' <summary>
    ''' The SO2 region uses parent 13 and indexes 1 to 5.
    ''' </summary>
    Private Sub AuthorizeInitiationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorizeInitiationToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\13-4-1.html"

    End Sub

    ''' <summary>
    ''' Unlike most of its neighbours, this handler has no blank line before `End Sub`, which
    ''' changes nothing.
    ''' </summary>
    Private Sub AuthorizeTheProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorizeTheProjectToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\13-4-2.html"
    End Sub

    Private Sub AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorizeAStagePlanOrExceptionPlanToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\13-4-3.html"

    End Sub

    ''' <summary>
    ''' This is index 4 under parent 13.
    ''' </summary>
    Private Sub GiveAdHocDirectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiveAdHocDirectionToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\13-4-4.html"

    End Sub

    ''' <summary>
    ''' This is the last of the parent 13 sub-pages.
    ''' </summary>
    Private Sub AuthorizeProjectClosureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorizeProjectClosureToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\13-4-5.html"

    End Sub

#End Region

#Region "SO3"

    ''' <summary>
    ''' The SO3 region uses parent 14 and runs its index from 1 to 8, the longest sequence in this
    ''' file.
    ''' </summary>
    Private Sub PrepareTheRiskManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareTheRiskManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-1.html"

    End Sub

    Private Sub PrepareTheConfigurationManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareTheConfigurationManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-2.html"

    End Sub

    ''' <summary>
    ''' The odd capital U in "QUality" must match the menu item field exactly, because `Handles`
    ''' refers to the field by that name.
    ''' </summary>
    Private Sub PrepareTheQUalityManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareTheQUalityManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-3.html"

    End Sub

    Private Sub PrepareTheCommunicationManagementStrategyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareTheCommunicationManagementStrategyToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-4.html"

    End Sub

    ''' <summary>
    ''' This is index 5 under parent 14.
    ''' </summary>
    Private Sub SetUpTheProjectControlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetUpTheProjectControlsToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-5.html"

    End Sub

    Private Sub CreateTheProjectPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTheProjectPlanToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-6.html"

    End Sub

    ''' <summary>
    ''' This is index 7 under parent 14.
    ''' </summary>
    Private Sub RefineTheBusinessCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefineTheBusinessCaseToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-7.html"

    End Sub

    ''' <summary>
    ''' This is the last of the parent 14 pages. A further item here would take "14-4-9.html".
    ''' </summary>
    Private Sub AssembleTheProjectInitiationDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssembleTheProjectInitiationDocumentToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\14-4-8.html"

    End Sub

#End Region

#Region "SO5"

    ''' <summary>
    ''' The SO5 region uses parent 15 and indexes 1 to 4. The region name and the page prefix follow
    ''' separate sequences, so neither can be worked out from the other.
    ''' </summary>
    Private Sub AuthorizeAWorkPackageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorizeAWorkPackageToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-1.html"

    End Sub

    ''' <summary>
    ''' This is index 2 under parent 15.
    ''' </summary>
    Private Sub ReviewWorkPackageStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewWorkPackageStatusToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-2.html"

    End Sub

    ''' <summary>
    ''' The short handler name follows the menu item's field name as it stands. It maps to index 3
    ''' under parent 15.
    ''' </summary>
    Private Sub ReceiveAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceiveAToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-3.html"

    End Sub

    ''' <summary>
    ''' This is the final handler in the file, at index 4 under parent 15. Every handler assigns a
    ''' new path and keeps nothing, so repeated clicks simply assign the same path again.
    ''' </summary>
    Private Sub ReviewTheStageStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewTheStageStatusToolStripMenuItem.Click
        Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & My.Settings.Language & "\Guidance Templates\15-4-4.html"

    End Sub

#End Region
#End Region


End Class
