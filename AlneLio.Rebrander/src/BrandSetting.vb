''' <summary>
''' Supplies the application's base directory and runs the startup activation check. CheckActivation
''' passes at once when the current branding has no activation code. Otherwise it shows
''' dlgActivation and acts on the result. On OK, the typed code must match the branding's code, and
''' a match is recorded through SuccessfulActivation. On Ignore, one trial use is spent, or the
''' check fails once TrialNumber is zero. On Cancel, the check fails.
''' </summary>
Public Class BrandSetting
    Public Shared Function StartPath() As String
        'sets the start path for everything
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    Public Shared Function CheckActivation() As Boolean
        ' An empty activation code means the brand needs no activation, so no dialog is shown.
        If Brand.GetCurrentBranding().ActivationCode = "" Then
            Return True
        Else
            'check if this software is activated
            Dim dlg As New dlgActivation
            Select Case dlg.ShowDialog()
                Case Windows.Forms.DialogResult.OK
                    ' An empty entry fails quietly, without the error message that a wrong code
                    ' gets.
                    If dlg.txtActivation.Text = "" Then
                        Return False
                    Else
                        If dlg.txtActivation.Text = Brand.GetCurrentBranding().ActivationCode Then
                            Brand.GetCurrentBranding().SuccessfulActivation()
                            Return True
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Activation code was incorrect.", "Activation Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                            Return False
                        End If
                    End If
                Case Windows.Forms.DialogResult.Ignore
                    'check if trial is over
                    If Brand.GetCurrentBranding.TrialNumber = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Sorry but your trial period is over", "Trial Ended", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                        Return False
                    Else
                        ' TrialNumber is read again for the message after the update: starting
                        ' from 3, UpdateTrial is passed 2, and that new value is what the user
                        ' sees.
                        Brand.GetCurrentBranding.UpdateTrial(Brand.GetCurrentBranding.TrialNumber - 1)
                        DevExpress.XtraEditors.XtraMessageBox.Show("You have can use this software " + Brand.GetCurrentBranding.TrialNumber.ToString + " more times before your Trial ends", "Trial Period", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                        Return True
                    End If
                Case Windows.Forms.DialogResult.Cancel
                    Return False
            End Select
            dlg.Dispose()
        End If
    End Function
End Class
