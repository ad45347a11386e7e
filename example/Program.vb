' Signs a file in two steps through Sign11Srv: Example.exe FILE USER
Module Program
    Sub Main(args() As String)
        Dim hash = Convert.ToBase64String(SHA256.Create().ComputeHash(File.ReadAllBytes(args(0))))
        Dim now = DateTimeOffset.UtcNow.ToUnixTimeMilliseconds()
        Dim client As New Sign11SrvClient()
        Dim credantial As New credential() With {.userId = args(1)}

        Dim sa = client.createSA11(credantial, New saBuilderLegacy() With {.origHash = hash, .now = now, .certId = args(1)})
        Console.WriteLine("SA: " & sa)

        ' The stand-in does not check signatures, so a fresh key serves.
        Dim signature = RSA.Create().SignData(Convert.FromBase64String(sa), HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
        Dim builder As New envelopeBuilder() With {.certId = args(1), .origHash = hash, .now = now, .signed = Convert.ToBase64String(signature)}
        Console.WriteLine("Envelope: " & client.buildEnvelope11(credantial, 0, 0, {builder}).envelopes(0))
        client.Close()
    End Sub
End Module
