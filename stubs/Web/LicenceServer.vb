' Stand-in for the vendor's licence server: check-sub on licensing.example; appuser-create,
' followup-create and make-app-payment on api.vendor.example (over HTTPS, through Internet). It
' refuses every request in the shape the program reads as a refusal: HTTP 200 with
' {"code":200,"status":false,...} and no subscription, so CheckLicWeb leaves the decision to the
' trial and FrmActivatePay says the request was not sent. make-app-payment is answered 403,
' because the program counts any 200 from it as sent. It makes no key and accepts nothing.
Module LicenceServer
    Public ReadOnly Hosts As String() = {"licensing.example", "api.vendor.example"}

    Sub Answer(ByVal stream As Stream, ByVal path As String)
        Dim refusal As Byte() = Encoding.UTF8.GetBytes("{""code"":200,""status"":false,""message"":""refused"",""subscription"":[]}")
        Reply(stream, If(path.Contains("make-app-payment"), HttpStatusCode.Forbidden, HttpStatusCode.OK), refusal)
    End Sub
End Module
