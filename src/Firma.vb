Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml

''' <summary>
''' Signs an electronic document XAdES-EPES with the issuer's PKCS#12 certificate: an enveloped
''' RSA-SHA256 signature over the document and over the signed properties (signing time,
''' certificate and Hacienda's signature policy).
''' </summary>
Public Class Firma
    Const nsXades As String = "http://uri.etsi.org/01903/v1.3.2#"
    Const politica As String = "https://tribunet.hacienda.go.cr/docs/esquemas/2016/v4.1/Resolucion_Comprobantes_Electronicos_DGT-R-48-2016.pdf"
    ''' <summary>
    ''' A fixed digest written as is beside the policy identifier. Nothing here computes it from the
    ''' policy.
    ''' </summary>
    Const hashPolitica As String = "Ohixl6upD6av8N7pEvDABhEL6hM="

    ''' <summary>
    ''' Reads rutaBase_01_SF.xml and writes rutaBase_02_Firmado.xml. The third argument is not used.
    ''' </summary>
    Sub FirmaXML_Xades(rutaBase As String, rutaCertificado As String, opcion As Boolean, claveCertificado As String)
        ' PreserveWhitespace is set before Load so that the whitespace that is digested is the
        ' whitespace that is saved. Changing it changes the digest of the whole-document
        ' reference.
        Dim documento As New XmlDocument With {.PreserveWhitespace = True}
        documento.Load(rutaBase & "_01_SF.xml")
        ' A wrong path or password throws here, before any file is written.
        Dim certificado As New X509Certificate2(rutaCertificado, claveCertificado, X509KeyStorageFlags.Exportable)
        ' One id links the Signature element's Id, the Target of QualifyingProperties and the Id
        ' of SignedProperties.
        Dim id As String = "Signature-" & Guid.NewGuid.ToString

        Dim propiedades As New XmlDocument
        ' The issuer is escaped because it is pasted into XML text. The hex serial gets a leading
        ' 0 so BigInteger reads it as positive: hex 80 becomes 080, which is 128 rather than -128.
        propiedades.LoadXml("<xades:QualifyingProperties xmlns:xades=""" & nsXades & """ xmlns:ds=""" & SignedXml.XmlDsigNamespaceUrl & """ Target=""#" & id & """>" &
            "<xades:SignedProperties Id=""SignedProperties-" & id & """><xades:SignedSignatureProperties>" &
            "<xades:SigningTime>" & Now.ToString("yyyy-MM-ddTHH:mm:sszzz") & "</xades:SigningTime>" &
            "<xades:SigningCertificate><xades:Cert><xades:CertDigest><ds:DigestMethod Algorithm=""" & SignedXml.XmlDsigSHA256Url & """/>" &
            "<ds:DigestValue>" & Convert.ToBase64String(SHA256.Create().ComputeHash(certificado.RawData)) & "</ds:DigestValue></xades:CertDigest>" &
            "<xades:IssuerSerial><ds:X509IssuerName>" & SecurityElement.Escape(certificado.Issuer) & "</ds:X509IssuerName>" &
            "<ds:X509SerialNumber>" & Numerics.BigInteger.Parse("0" & certificado.SerialNumber, Globalization.NumberStyles.HexNumber).ToString & "</ds:X509SerialNumber>" &
            "</xades:IssuerSerial></xades:Cert></xades:SigningCertificate>" &
            "<xades:SignaturePolicyIdentifier><xades:SignaturePolicyId><xades:SigPolicyId><xades:Identifier>" & politica & "</xades:Identifier></xades:SigPolicyId>" &
            "<xades:SigPolicyHash><ds:DigestMethod Algorithm=""" & SignedXml.XmlDsigSHA1Url & """/><ds:DigestValue>" & hashPolitica & "</ds:DigestValue></xades:SigPolicyHash>" &
            "</xades:SignaturePolicyId></xades:SignaturePolicyIdentifier>" &
            "</xades:SignedSignatureProperties></xades:SignedProperties></xades:QualifyingProperties>")
        Dim objeto As XmlElement = documento.CreateElement("Object", SignedXml.XmlDsigNamespaceUrl)
        objeto.AppendChild(documento.ImportNode(propiedades.DocumentElement, True))
        ' SignedProperties sits inside an Object that is not yet part of the document, which is
        ' why FirmaXades receives it directly.
        Dim firmadas As XmlElement = objeto.GetElementsByTagName("SignedProperties", nsXades)(0)

        Dim firmado As New FirmaXades(documento, firmadas)
        firmado.SigningKey = certificado.GetRSAPrivateKey()
        firmado.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA256Url
        firmado.Signature.Id = id
        ' An empty URI covers the whole document. The enveloped transform drops the Signature
        ' element from that digest, so appending the signature later does not spoil it.
        Dim referencia As New Reference("") With {.DigestMethod = SignedXml.XmlDsigSHA256Url}
        referencia.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        firmado.AddReference(referencia)
        ' The signed properties are canonicalized exclusively, so their digest does not depend on
        ' the namespaces of the elements that will hold them.
        referencia = New Reference("#" & firmadas.GetAttribute("Id")) With {.DigestMethod = SignedXml.XmlDsigSHA256Url, .Type = "http://uri.etsi.org/01903#SignedProperties"}
        referencia.AddTransform(New XmlDsigExcC14NTransform())
        firmado.AddReference(referencia)
        firmado.KeyInfo = New KeyInfo
        firmado.KeyInfo.AddClause(New KeyInfoX509Data(certificado))
        Dim datos As New DataObject
        datos.LoadXml(objeto)
        firmado.AddObject(datos)
        ' The reference "#SignedProperties-…" is resolved here through the GetIdElement override.
        firmado.ComputeSignature()

        ' The signature is imported into the document and appended as the last child of the root
        ' element, where the enveloped transform expects to find it.
        documento.DocumentElement.AppendChild(documento.ImportNode(firmado.GetXml(), True))
        documento.Save(rutaBase & "_02_Firmado.xml")
    End Sub

    ''' <summary>
    ''' SignedXml finds by Id only the elements already in the document; the signed properties
    ''' join it with the signature, so they are handed in.
    ''' </summary>
    Private Class FirmaXades
        Inherits SignedXml
        Private ReadOnly propiedades As XmlElement

        Sub New(documento As XmlDocument, _propiedades As XmlElement)
            MyBase.New(documento)
            propiedades = _propiedades
        End Sub

        Public Overrides Function GetIdElement(documento As XmlDocument, id As String) As XmlElement
            ' The Id is compared at call time. Any other id falls back to the normal lookup in the
            ' document.
            If id = propiedades.GetAttribute("Id") Then Return propiedades
            Return MyBase.GetIdElement(documento, id)
        End Function
    End Class
End Class
