' Replacement for the Chilkat library (Chilkat.Cert, PublicKey, PrivateKey and Rsa), which no
' registry here serves: only the members that GeneracionPFX calls, doing the work with
' BouncyCastle and System.Security.Cryptography. Rsa.UnlockComponent is Chilkat's licence check;
' this replacement holds no unlock code and always refuses it.
Imports System.IO
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Utilities.Encoders
Imports Org.BouncyCastle.X509

Public Class Cert
    Private certificado As X509Certificate

    Public Property LastErrorText As String = ""

    ''' <summary>Reads a DER X.509 certificate (.cer).</summary>
    Public Function LoadFromFile(path As String) As Boolean
        Try
            certificado = New X509CertificateParser().ReadCertificate(File.ReadAllBytes(path))
            If certificado Is Nothing Then Throw New IOException("The file holds no certificate.")
            LastErrorText = ""
            Return True
        Catch ex As Exception
            certificado = Nothing
            LastErrorText = "LoadFromFile: " & ex.Message
            Return False
        End Try
    End Function

    Private ReadOnly Property Cargado As X509Certificate
        Get
            If certificado Is Nothing Then
                Throw New InvalidOperationException("No certificate is loaded. " & LastErrorText)
            End If
            Return certificado
        End Get
    End Property

    Public ReadOnly Property Expired As Boolean
        Get
            Return DateTime.UtcNow > Cargado.NotAfter
        End Get
    End Property

    Public ReadOnly Property ValidFrom As Date
        Get
            Return Cargado.NotBefore.ToLocalTime()
        End Get
    End Property

    Public ReadOnly Property ValidTo As Date
        Get
            Return Cargado.NotAfter.ToLocalTime()
        End Get
    End Property

    Public ReadOnly Property SubjectCN As String
        Get
            Return PrimerValor(X509Name.CN)
        End Get
    End Property

    Public ReadOnly Property SubjectOU As String
        Get
            Return PrimerValor(X509Name.OU)
        End Get
    End Property

    Public ReadOnly Property SubjectDN As String
        Get
            Return Cargado.SubjectDN.ToString()
        End Get
    End Property

    ''' <summary>Upper-case hex, two digits a byte.</summary>
    Public ReadOnly Property SerialNumber As String
        Get
            Return Hex.ToHexString(Cargado.SerialNumber.ToByteArrayUnsigned()).ToUpperInvariant()
        End Get
    End Property

    Public Function ExportPublicKey() As PublicKey
        Return New PublicKey(DotNetUtilities.ToRSA(CType(Cargado.GetPublicKey(), RsaKeyParameters)).ToXmlString(False))
    End Function

    Private Function PrimerValor(atributo As Org.BouncyCastle.Asn1.DerObjectIdentifier) As String
        Dim valores = Cargado.SubjectDN.GetValueList(atributo)
        Return If(valores.Count > 0, valores(0), "")
    End Function
End Class

Public Class PublicKey
    Private ReadOnly xml As String

    Friend Sub New(xml As String)
        Me.xml = xml
    End Sub

    Public Function GetXml() As String
        Return xml
    End Function
End Class

Public Class PrivateKey
    Private llave As RsaPrivateCrtKeyParameters

    ''' <summary>Decrypts a DER PKCS#8 EncryptedPrivateKeyInfo (.key) with the password.</summary>
    Public Function LoadPkcs8EncryptedFile(path As String, password As String) As Boolean
        Try
            Dim info = EncryptedPrivateKeyInfo.GetInstance(File.ReadAllBytes(path))
            llave = CType(PrivateKeyFactory.DecryptKey(password.ToCharArray(), info), RsaPrivateCrtKeyParameters)
            Return True
        Catch ex As Exception
            llave = Nothing
            Return False
        End Try
    End Function

    Public Function GetXml() As String
        Return DotNetUtilities.ToRSA(llave).ToXmlString(True)
    End Function
End Class

Public Class Rsa
    Private ReadOnly llave As Global.System.Security.Cryptography.RSA = Global.System.Security.Cryptography.RSA.Create()

    Public Property LastErrorText As String = ""
    ''' <summary>
    ''' Charset and EncodingMode are only stored, and nothing here reads them; in Chilkat they
    ''' choose the text charset and the binary encoding that its string-based methods use.
    ''' </summary>
    Public Property Charset As String = ""
    Public Property EncodingMode As String = ""

    ''' <summary>Chilkat's licence check. This replacement holds no unlock code: it always refuses.</summary>
    Public Function UnlockComponent(code As String) As Boolean
        LastErrorText = "UnlockComponent: the component is not unlocked; this replacement of the Chilkat library refuses every unlock code."
        Return False
    End Function

    Public Function ImportPrivateKey(xml As String) As Boolean
        Return ImportarXml(xml)
    End Function

    Public Function ImportPublicKey(xml As String) As Boolean
        Return ImportarXml(xml)
    End Function

    Private Function ImportarXml(xml As String) As Boolean
        Try
            llave.FromXmlString(xml)
            Return True
        Catch ex As Exception
            LastErrorText = "Import: " & ex.Message
            Return False
        End Try
    End Function
End Class
