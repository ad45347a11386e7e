' Runs each job of the library through Sign11SrvClient against the stand-in of stubs/.
Public Class StandInFixture
    Implements IDisposable
    ' The same address as the endpoint in App.config.
    Public Const Address As String = "http://localhost:8766/sign11/"
    Public ReadOnly Service As New Stubs.Sign11SrvStandIn(Address)

    Public Sub Dispose() Implements IDisposable.Dispose
        Service.Stop()
    End Sub
End Class

Public Class ClientTests
    Implements IClassFixture(Of StandInFixture)

    Private Shared ReadOnly Hash As String = Convert.ToBase64String(New Byte() {1, 2, 3, 4})
    ''' <summary>
    ''' Milliseconds since the Unix epoch, with no fractional second. The signing-time travels as a
    ''' DER UTCTime, which keeps only whole seconds, so the equality in AssertSignedAttributes holds
    ''' only for such values.
    ''' </summary>
    Private Const Now As Long = 1765843200000

    Private Shared Function Client() As Sign11SrvClient
        Return New Sign11SrvClient(New BasicHttpBinding(), New EndpointAddress(StandInFixture.Address))
    End Function

    Private Shared Function User(userId As String) As credential
        Return New credential() With {.userId = userId, .secureInfo = "pin"}
    End Function

    Private Shared Function Builder(certId As String, signed As Byte) As envelopeBuilder
        ' A one-byte signature lets AssertEnvelopes check that the envelope at index i carries
        ' exactly the byte i.
        Return New envelopeBuilder() With {.certId = certId, .origHash = Hash, .now = Now, .signed = Convert.ToBase64String(New Byte() {signed})}
    End Function

    ' Reads the signed attributes back and checks the digest and signing time that were sent.
    Private Shared Sub AssertSignedAttributes(reader As AsnReader)
        Dim attributes = reader.ReadSetOf()
        Dim found As New Dictionary(Of String, AsnReader)
        While attributes.HasData
            Dim attribute = attributes.ReadSequence()
            ' Attributes are keyed by OID because DER sorts a SET OF by encoding, so they come
            ' back in a different order than written. A repeated OID would replace the earlier
            ' entry.
            found(attribute.ReadObjectIdentifier()) = attribute.ReadSetOf()
        End While
        Assert.Equal("1.2.840.113549.1.7.1", found("1.2.840.113549.1.9.3").ReadObjectIdentifier())
        Assert.Equal(DateTimeOffset.FromUnixTimeMilliseconds(Now), found("1.2.840.113549.1.9.5").ReadUtcTime())
        Assert.Equal(Convert.FromBase64String(Hash), found("1.2.840.113549.1.9.4").ReadOctetString())
    End Sub

    Private Shared Sub AssertEnvelopes(resp As envelopeResp)
        ' Both callers send two builders named cert0 and cert1 with signatures 0 and 1. The loop
        ' therefore also proves that the answers keep the order of the builders.
        Assert.Equal(2, resp.envelopes.Length)
        For i = 0 To 1
            ' Each envelope is a SEQUENCE holding the signed-attributes SET, the certId as
            ' UTF8String and the signature as OCTET STRING, and it must be read in that order.
            Dim envelope = New AsnReader(Convert.FromBase64String(resp.envelopes(i)), AsnEncodingRules.DER).ReadSequence()
            AssertSignedAttributes(envelope)
            Assert.Equal("cert" & i, envelope.ReadCharacterString(UniversalTagNumber.UTF8String))
            Assert.Equal(New Byte() {CByte(i)}, envelope.ReadOctetString())
        Next
    End Sub

    Private Shared Function SaInfo() As saBuilderLegacy
        Return New saBuilderLegacy() With {.origHash = Hash, .now = Now, .certId = "cert0"}
    End Function

    <Fact>
    Public Sub CreateSA11ReturnsSignedAttributesForTheHash()
        Dim sa = Client().createSA11(User("alice"), SaInfo())
        AssertSignedAttributes(New AsnReader(Convert.FromBase64String(sa), AsnEncodingRules.DER))
    End Sub

    <Fact>
    Public Sub BuildEnvelope11ReturnsOneEnvelopePerBuilderInOrder()
        AssertEnvelopes(Client().buildEnvelope11(User("alice"), 1, 2, {Builder("cert0", 0), Builder("cert1", 1)}))
    End Sub

    <Fact>
    Public Sub SettersRaisePropertyChangedWithTheirOwnName()
        Dim names As New List(Of String)
        Dim eb As New envelopeBuilder()
        AddHandler eb.PropertyChanged, Sub(sender, e) names.Add(e.PropertyName)
        eb.certId = "a"
        ' Assigning an unchanged value still raises the event, which is why certId appears twice
        ' in the expected list.
        eb.certId = "a"
        eb.signed = "b"
        Assert.Equal({"certId", "certId", "signed"}, names)
    End Sub

#If NET Then
    <Fact>
    Public Async Function AsyncFormsReturnTheSameAnswers() As Task
        ' The async forms return a response wrapper, and the value sits in its return member.
        Dim sa = Await Client().createSA11Async(User("alice"), SaInfo())
        AssertSignedAttributes(New AsnReader(Convert.FromBase64String(sa.return), AsnEncodingRules.DER))
        Dim built = Await Client().buildEnvelope11Async(User("alice"), 1, 2, {Builder("cert0", 0), Builder("cert1", 1)})
        AssertEnvelopes(built.return)
    End Function

    <Fact>
    Public Sub ADeclaredFaultReachesTheCallerWithItsDetail()
        Dim fault = Assert.Throws(Of FaultException(Of WSException))(Sub() Client().createSA11(User(""), SaInfo()))
        Assert.Equal("credantial has no userId", fault.Detail.message)
    End Sub
#End If

#If NETFRAMEWORK Then
    <Fact>
    Public Sub AClientFromTheConfigurationReachesTheService()
        ' The parameterless constructor takes its endpoint from App.config, so that address must
        ' match StandInFixture.Address.
        Dim sa = New Sign11SrvClient().createSA11(User("alice"), SaInfo())
        AssertSignedAttributes(New AsnReader(Convert.FromBase64String(sa), AsnEncodingRules.DER))
    End Sub
#End If
End Class
