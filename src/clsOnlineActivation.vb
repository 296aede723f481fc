Imports DRALAVIA.SOLOActivate
Imports Activation = DRALAVIA.SOLOActivate.Activation

Namespace DRALAVIA
Public Class clsOnlineActivation

    ''' <summary>
    ''' Holds the result of the most recent ActivateOnline call.
    ''' </summary>
    Private m_pOutput As Activation

    Public Function ActivateOnline(iLicenseID As Integer, strPassword As String, iProductID As Integer, iUserCode1 As Integer, iUserCode2 As Integer) As Activation

        Dim pActivationServer = New ActivationServer()

        If pActivationServer Is Nothing Then Return Nothing

        ' Passes the caller's arguments straight through, with a fixed 0 and False as the last two
        ' arguments.
        m_pOutput = pActivationServer.ActivateLicense(iLicenseID, strPassword, iProductID, iUserCode1, iUserCode2, 0, False)

        Return m_pOutput
    End Function

End Class
End Namespace
