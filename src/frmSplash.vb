''' <summary>
''' The splash and About window: name, version and licence state of the add-in. As About
''' (modal) it also runs the update check; at start-up it closes itself after a few seconds.
''' </summary>
Public Class frmSplash

    Private blnModal As Boolean

    Public Sub New(ByVal modal As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        blnModal = modal
        lblVersion.Text = "Version " & Connect.oP2Ver

        ' The same check as ClsOptions.License, without the activation dialog.
        Dim oLicence As New ClsOptions
        If oLicence.KeyIsValid() Then
            lblLicence.Text = "Lizenziert"
        Else
            lblLicence.Text = "Nicht lizenziert – bitte aktivieren"
        End If

        ' Only the start-up splash closes by itself.
        tmrClose.Enabled = Not modal
    End Sub

    Private Sub frmSplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If blnModal Then
                ' The window is drawn first, because the check may wait on the network.
                Me.Refresh()
                Call Commands.MCheckForUpdates.CheckForOptiP2Update()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        tmrClose.Stop()
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        tmrClose.Stop()
        Me.Close()
    End Sub

End Class
