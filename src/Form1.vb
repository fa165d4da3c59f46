' Converts a certificate (.cer) and its encrypted private key (.key) into a password-protected
' .pfx file from a Windows Forms form. Picking the certificate loads it with Chilkat and fills the
' form with its subject, validity dates and a reduced serial number. An expired certificate
' instead clears those fields. Generating the .pfx checks both files and the password, and loads
' the key and the certificate with Chilkat. It then asks for a destination, writes a batch of
' three OpenSSL commands to the application folder, runs it and deletes the temporary files
' afterwards.
Imports Chilkat
Imports System.IO
Public Class Form1

    ''' <summary>
    ''' ObtenerDatosCer runs after the dialog whether or not a file was chosen, so a cancelled
    ''' dialog re-reads whatever path the text box already holds.
    ''' </summary>
    Private Sub btnSeleccionarCertificado_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCertificado.Click
        Dim dialogo As New OpenFileDialog()
        With dialogo
            .InitialDirectory = My.Application.Info.DirectoryPath & "\"
            .Title = "Seleccionar Certificado de Sellos"
            .Filter = "Sertificado de Sellos (*.cer)|*.cer"
            .Multiselect = False
            If .ShowDialog() = DialogResult.OK Then
                txtDirCertificado.Text = .FileName
            End If
        End With
        ObtenerDatosCer()
    End Sub

    ''' <summary>
    ''' Loads the certificate named in txtDirCertificado and fills the display fields. Every failure
    ''' ends in a message box instead of an exception to the caller, and a load failure leaves the
    ''' earlier field values in place.
    ''' </summary>
    Sub ObtenerDatosCer()
        Try
            Dim clscer As New Chilkat.Cert
            If clscer.LoadFromFile(txtDirCertificado.Text) = False Then
                MsgBox(clscer.LastErrorText)
                Exit Sub
            End If
            ' An expired certificate also clears the path, so btnGenerarPFX_Click then refuses to
            ' go on until another file is picked, because File.Exists on an empty path is False.
            If clscer.Expired = True Then
                MsgBox("El Certificado a Caducado con fecha: " & clscer.ValidTo.Date)
                txtDirCertificado.Clear()
                txtDatosCert.Clear()
                txtCertValidoDesde.Clear()
                txtCertValidoHasta.Clear()
                txtNumSerieCert.Clear()
                Exit Sub
            End If
            ' The type label depends only on whether the subject has an organizational unit: one
            ' present gives CSD, none gives FIEL.
            If clscer.SubjectOU <> "" Then
                lblTipoCertificado.Text = "Tipo de Certificado: CSD"
            Else
                lblTipoCertificado.Text = "Tipo de Certificado: FIEL"
            End If
            txtRazonSocial.Text = clscer.SubjectCN
            txtDatosCert.Text = clscer.SubjectDN
            txtCertValidoDesde.Text = clscer.ValidFrom.Date
            txtCertValidoHasta.Text = clscer.ValidTo.Date
            txtNumSerieCert.Text = FormatearSerieCert(clscer.SerialNumber)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Function FormatearSerieCert(Serie As String) As String
        Dim RESULTADO As String = "", I As Integer = 2
        While I <= Len(Serie)
            RESULTADO = RESULTADO & Mid(Serie, I, 1)
            I = I + 2
        End While
        Return RESULTADO
    End Function

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Only records the chosen path; the key is not read until the .pfx is generated, once its
    ''' password is known.
    ''' </summary>
    Private Sub btnSeleccionarLlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarLlave.Click
        Dim dialogo As New OpenFileDialog()
        With dialogo
            .Title = "Seleccionar Llave Privada"
            .Filter = "Llave Privada (*.key)|*.key"
            .Multiselect = False
            .InitialDirectory = My.Application.Info.DirectoryPath & "\"
            If .ShowDialog() = DialogResult.OK Then
                txtDirLlave.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' The order matters here: the inputs are validated and the key and certificate loaded before
    ''' any dialog opens. The same password text is handed to OpenSSL both to decrypt the key and to
    ''' protect the .pfx.
    ''' </summary>
    Private Sub btnGenerarPFX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarPFX.Click
        If System.IO.File.Exists(txtDirCertificado.Text) = False Then
            MsgBox("No ha selecciona el Certificado de Sellos o el archivo no existe.")
            Exit Sub
        End If

        If System.IO.File.Exists(txtDirLlave.Text) = False Then
            MsgBox("No ha seleccionado la llave privada del certificado correspondiente o el archivo no existe.")
            Exit Sub
        End If

        If txtContraseñaLlavePrivada.Text = "" Then
            MsgBox("No ha insertado la contraseña del Certificado de sellos.")
            Exit Sub
        End If

        Dim privKey As New Chilkat.PrivateKey

        ' The key file is read as encrypted PKCS#8, so any load failure stops here, before a save
        ' dialog is shown or a batch is written.
        If privKey.LoadPkcs8EncryptedFile(txtDirLlave.Text, txtContraseñaLlavePrivada.Text) = False Then
            MsgBox("La contraseña de la Llave Privada es incorrecta!")
            Exit Sub
        End If

        Dim CadenaKeyXml As String = privKey.GetXml

        Dim rsa As New Chilkat.Rsa()

        ' The Rsa object must be unlocked before it will import keys; a failure shows Chilkat's
        ' error text and stops.
        If rsa.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE") = False Then
            MsgBox(rsa.LastErrorText)
            Exit Sub
        End If

        If rsa.ImportPrivateKey(CadenaKeyXml) = False Then
            MsgBox(rsa.LastErrorText)
            Exit Sub
        End If
        rsa.Charset = "utf-8"
        rsa.EncodingMode = "Base64"

        Dim cert As New Chilkat.Cert
        ' The certificate is loaded again here, independently of ObtenerDatosCer, so this step
        ' does not rely on what the form currently displays.
        If cert.LoadFromFile(txtDirCertificado.Text) = False Then
            MsgBox(cert.LastErrorText)
            Exit Sub
        End If

        Dim pubKey As Chilkat.PublicKey = cert.ExportPublicKey

        Dim rsaPublica As New Chilkat.Rsa

        If rsaPublica.ImportPublicKey(pubKey.GetXml) = False Then
            MsgBox(rsaPublica.LastErrorText)
            Exit Sub
        End If

        Try
            Dim sfd As New SaveFileDialog()
            With sfd

                .DefaultExt = "pfx"
                .Filter = "Archivo (*.pfx)|*.pfx"
                .AddExtension = True
                .RestoreDirectory = True
                .Title = "Guardar Archivo para cancelacion FacturaNET"
                .InitialDirectory = My.Application.Info.DirectoryPath & "\"
                If .ShowDialog() = DialogResult.OK Then

                    Dim PathCert As String = txtDirCertificado.Text
                    Dim PathLlave As String = txtDirLlave.Text

                    Dim NombreCert As String = Path.GetFileName(PathCert)

                    ' Both paths are checked again after the save dialog closes, since the files
                    ' could have been moved while it was open.
                    If File.Exists(PathCert) = False Then
                        MessageBox.Show("La ruta del Certificado no existe")
                        Exit Sub
                    End If

                    Dim NombreLlave As String = Path.GetFileName(PathLlave)

                    If File.Exists(PathLlave) = False Then
                        MessageBox.Show("La ruta del la llave privada no existe.")
                        Exit Sub
                    End If

                    ' The first command converts the DER certificate to PEM, and -pubkey adds the
                    ' public key to the same redirected output. Temporary files are named after
                    ' the input file plus ".pem" in the startup folder, so a.cer yields a.cer.pem.
                    Dim ScpCertificado As String = """" & Application.StartupPath & "\OpenSSL\openssl"" x509 -inform DER -outform PEM -in """ & PathCert & """ -pubkey > """ & Application.StartupPath & "\" & NombreCert & ".pem"""
                    ' The second command decrypts the DER PKCS#8 key to an unencrypted PEM. It
                    ' reads the password from the PFX_PASS environment variable, so the password
                    ' text itself is never written into the batch file.
                    Dim ScpLlaveEncriptada As String = """" & Application.StartupPath & "\OpenSSL\openssl"" pkcs8 -inform DER -in """ & PathLlave & """ -passin env:PFX_PASS -out """ & Application.StartupPath & "\" & NombreLlave & ".pem"""
                    ' The third command combines the two PEM files into the .pfx at the chosen
                    ' path and protects it with the same PFX_PASS value. Paths are wrapped in
                    ' quotes so that spaces in them stay within one argument.
                    Dim ScpGenerarPfx As String = """" & Application.StartupPath & "\OpenSSL\openssl"" pkcs12 -export -out """ & .FileName & """ -inkey """ & Application.StartupPath & "\" & NombreLlave & ".pem""" & " -in """ & Application.StartupPath & "\" & NombreCert & ".pem"" -passout env:PFX_PASS"

                    ' The batch file has a fixed name in the startup folder, so each run
                    ' overwrites it, and the Finally below removes it.
                    Dim sw As StreamWriter = New StreamWriter(Application.StartupPath & "\CertificadoPFX.bat")
                    sw.WriteLine(ScpCertificado)
                    sw.WriteLine(ScpLlaveEncriptada)
                    sw.WriteLine(ScpGenerarPfx)
                    sw.Close()

                    Dim p As New Process
                    Try
                        p.StartInfo.FileName = Application.StartupPath & "\CertificadoPFX.bat"
                        ' UseShellExecute must be False for StartInfo.EnvironmentVariables to
                        ' apply. PFX_PASS is then set only in the child's environment, which the
                        ' batch and the OpenSSL processes it starts inherit.
                        p.StartInfo.UseShellExecute = False
                        p.StartInfo.EnvironmentVariables("PFX_PASS") = txtContraseñaLlavePrivada.Text
                        p.Start()
                        ' The batch is awaited. Success needs its exit code, that of the pkcs12 step,
                        ' to be 0, so that an older .pfx of the same name is not taken for the new one.
                        p.WaitForExit()
                        ' If the batch exits with 0 but no file exists at the chosen path, the
                        ' failure branch still runs and clears txtDirArchivoPfx.
                        If p.ExitCode = 0 AndAlso File.Exists(.FileName) = True Then

                            txtDirArchivoPfx.Text = .FileName
                            MessageBox.Show("Archivo generado exitosamente!")
                        Else
                            txtDirArchivoPfx.Clear()
                            MessageBox.Show("Se encontro un problema al generar el Certificado pfx!")
                        End If
                    Finally
                        p.Dispose()

                        ' The temporary PEM files, one of which holds the decrypted key, and the batch
                        ' file are deleted whether or not the .pfx was produced, and after an error too.
                        If File.Exists(Application.StartupPath & "\" & NombreCert & ".pem") = True Then
                            File.Delete(Application.StartupPath & "\" & NombreCert & ".pem")
                        End If

                        If File.Exists(Application.StartupPath & "\" & NombreLlave & ".pem") = True Then
                            File.Delete(Application.StartupPath & "\" & NombreLlave & ".pem")
                        End If

                        If File.Exists(Application.StartupPath & "\CertificadoPFX.bat") = True Then
                            File.Delete(Application.StartupPath & "\CertificadoPFX.bat")
                        End If
                    End Try

                End If
                .Dispose()
            End With
        Catch ex As Exception
            ' Exceptions raised inside the inner Try reach this message box only after its Finally
            ' has removed the temporary files.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
