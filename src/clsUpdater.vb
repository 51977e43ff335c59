' Runs a ClickOnce self-update in two asynchronous stages: a check, then a download.
' CheckForUpdate first requires the main form to show it is disconnected and the user to confirm a
' warning, and then asks the deployment for an update check. The check-completed handler reports
' an error, tells the user they are current, or calls BeginUpdate. An optional update calls
' BeginUpdate only after the user agrees, while a required one calls it without asking.
' BeginUpdate shows the progress form, and the progress and completion events then drive that form
' and the final message. Every stage shares the single WithEvents deployment field, so its
' handlers fire only after CheckForUpdate or BeginUpdate assigns it.
Option Explicit On
Option Strict On

Imports System.Deployment.Application

Public Class clsUpdater
    ''' <summary>
    ''' The Handles clauses below bind to whichever object is assigned here, and both assignments
    ''' take the current deployment.
    ''' </summary>
    Private WithEvents ADUpdateAsync As ApplicationDeployment


    Public Sub CheckForUpdate()

        ' The label must read exactly "Disconnected"; any other text shows the disconnect notice
        ' instead.
        If frmMain.lblConnState.Text = "Disconnected" Then
            If MessageBox.Show("Before Updating make sure only 1 instance of BF2 RCON is running, If more than 1 is running you will lose your settings!", "Battlefield 2 RCON Updater", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                ' When the application is not network-deployed, clicking OK does nothing further
                ' and shows no message.
                If ApplicationDeployment.IsNetworkDeployed Then
                    ADUpdateAsync = ApplicationDeployment.CurrentDeployment
                    ' This call returns at once, and its result arrives in
                    ' ADUpdateAsync_CheckForUpdateCompleted.
                    ADUpdateAsync.CheckForUpdateAsync()

                End If
            End If
        Else
            MessageBox.Show("Please Disconnect from the server before updating Battlefield 2 RCON.", "Battlefield 2 RCON Updater", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ADUpdateAsync_CheckForUpdateCompleted(ByVal sender As Object, ByVal e As System.Deployment.Application.CheckForUpdateCompletedEventArgs) Handles ADUpdateAsync.CheckForUpdateCompleted
        Dim result As System.Windows.Forms.DialogResult
        ' On an error the handler exits before it reads any update information.
        If Not (e.Error Is Nothing) Then
            MessageBox.Show("ERROR: Could not retrieve new version of Battlefield 2 RCON. Reason: " & ControlChars.Lf & e.Error.Message & ControlChars.Lf & "Please report this error to the system administrator.", _
                "Battlefield 2 RCON", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If e.Cancelled = True Then
            MessageBox.Show("The update was cancelled.")
        End If

        ' Ask the user if they want to download the most recent version.
        If (e.UpdateAvailable) Then
            ' A required update only informs the user and then starts without offering Cancel.
            If Not (e.IsUpdateRequired) Then
                result = MessageBox.Show("An update is available. Would you like to update Battlefield 2 RCON now?", "Battlefield 2 RCON Updater", MessageBoxButtons.OKCancel)
                If System.Windows.Forms.DialogResult.OK = result Then
                    BeginUpdate()
                End If
            Else
                MessageBox.Show("A Required update for Battlefield 2 RCON is available, Program settings will be saved and Battlefield 2 RCON will restart on completion of update", "Battlefield 2 RCON Updater", MessageBoxButtons.OK, MessageBoxIcon.Information)
                BeginUpdate()
            End If
        Else
            MessageBox.Show("You are running the most up to date version of Battlefield 2 RCON", "Battlefield 2 RCON Updater", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    'This will start downloading the latest version
    Private Sub BeginUpdate()
        frmProgress.Show()
        ' Progress and completion of UpdateAsync come back through this field's handlers.
        ADUpdateAsync = ApplicationDeployment.CurrentDeployment
        ADUpdateAsync.UpdateAsync()
    End Sub
    'This will update the progress bar status.
    Private Sub ADUpdateAsync_UpdateProgressChanged(ByVal sender As Object, ByVal e As System.Deployment.Application.DeploymentProgressChangedEventArgs) Handles ADUpdateAsync.UpdateProgressChanged
        ' The bar's range must cover 0 to 100 to accept this percentage.
        frmProgress.ProgressBar1.Value = e.ProgressPercentage
    End Sub

    'When the update is completed it will prompt if it was a sucsess or not
    Private Sub ADUpdateAsync_UpdateCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles ADUpdateAsync.UpdateCompleted
        ' The progress form is closed before any outcome dialog, whatever the result.
        frmProgress.Close()
        ' Cancellation is checked before Error, so a cancelled update shows only the cancel
        ' message.
        If e.Cancelled = True Then
            MessageBox.Show("Battlefield 2 RCON  Update has been cancelled.", "Battlefield 2 RCON Updater", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If Not (e.Error Is Nothing) Then
                MessageBox.Show("ERROR: Could not install the latest version of Battlefield 2 RCON. Reason: " & ControlChars.Lf & e.Error.Message & ControlChars.Lf & "Please report this error to the system administrator.", "Battlefield 2 RCON Updater", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The new version is applied only when the user restarts; nothing here restarts
                ' the program.
                MessageBox.Show("Battlefield 2 RCON has been updated to the lastest version, Please restart Battlefield 2 RCON to apply the update", "Battlefield 2 RCON Updater", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
    End Sub

End Class
