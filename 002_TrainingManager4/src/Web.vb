Imports System.Web
Imports Microsoft.VisualBasic.Interaction
Imports System.Web.Services.Protocols

Public Class Web

    Private Const contact_us As String = "http://www.vendor.example/company/contactus.aspx"
    Private Const tech_support As String = "http://www.vendor.example/support/"
    Private Const activation_url As String = "http://services.vendor.example/activation/desktop/ActivationService.asmx"
    Private Const Activating_Product As String = "Training Manager 4"

    Public Shared Sub OpenContactUsPage()
        ' Process.Start hands the address to the system's default handler.
        Process.Start(contact_us)
    End Sub

    Public Shared Sub OpenTechSupportPage()
        Process.Start(tech_support)
    End Sub

    Public Shared Function ActivateProduct(productKey As String, emailAddress As String, machineName As String, blnActivate As Boolean) As String
        ' A new service proxy is built on each call, pointed at the activation address and set to
        ' follow redirects.
        Dim activater As New activationServer.ActivationService
        activater.Url = activation_url
        activater.AllowAutoRedirect = True
        Dim activation_string As String = String.Empty
        Try
            If (blnActivate) Then
                ' The machine name is lowercased and sent with the product name and
                ' MyGlobals.Version(). The service's returned string is passed back unchanged.
                activation_string = activater.Activate(productKey, emailAddress, Activating_Product, MyGlobals.Version(), machineName.ToLower)
            Else
                activation_string = activater.Deactivate(productKey, emailAddress, Activating_Product, MyGlobals.Version(), machineName.ToLower)
            End If
        Catch ex As Exception
            ' Any failure is rethrown with a message naming the direction, keeping the original
            ' exception as InnerException.
            If (blnActivate) Then
                Throw New Exception("Unable to activate product", ex)
            Else
                Throw New Exception("Unable to de-activate product", ex)
            End If
        End Try
        Return activation_string
    End Function

    Public Shared Function VerifyCurrentActivation(ProductKey As String, MachineName As String) As Boolean
        Dim activater As New activationServer.ActivationService
        activater.Url = activation_url
        activater.AllowAutoRedirect = True
        Dim verification As New activationServer.VerificationResponse
        Try
            verification = activater.VerifyActivation(ProductKey, Activating_Product, MachineName)
        Catch ex As Exception
            ' If the service call throws, for example when it cannot be reached, the activation is
            ' treated as valid.
            Return True
        End Try
        ' Only the exact, case-sensitive text Valid counts as valid; any other result returns
        ' False.
        If verification.Result = "Valid" Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
