' Stand-in for the activationServer web-service proxy that Web.vb calls. It is a licence server
' that always refuses: it answers every request with a refusal, whatever the key, e-mail, machine
' or setting, and it contacts no address.
Namespace activationServer

    Public Class ActivationService
        Public Property Url As String
        Public Property AllowAutoRedirect As Boolean

        ' frmActivate shows 000439 for this reply.
        Private Const Refusal As String = "invalid activation code"

        Public Function Activate(ByVal productKey As String, ByVal email As String, ByVal product As String, ByVal version As String, ByVal machineName As String) As String
            Return Refusal
        End Function

        Public Function Deactivate(ByVal productKey As String, ByVal email As String, ByVal product As String, ByVal version As String, ByVal machineName As String) As String
            Return Refusal
        End Function

        Public Function VerifyActivation(ByVal productKey As String, ByVal product As String, ByVal machineName As String) As VerificationResponse
            Return New VerificationResponse With {.Result = "Invalid"}
        End Function
    End Class

    Public Class VerificationResponse
        Public Property Result As String
    End Class

End Namespace
