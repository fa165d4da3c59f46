' Drives Form1 as a user would: its buttons, and the file dialogs and MsgBox windows they open.
' Run under a display (xvfb-run -a); the tests share one display, so they run one at a time.
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports GeneracionPFX

''' <summary>
''' Each test gets a new instance, so each test has its own form and message list; the constructor
''' shows the form and Dispose closes it.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' Collects MsgBox texts across every Pulsar call in a test, in the order they appeared, so
    ''' assertions can index them; four clicks in the last test give four entries.
    ''' </summary>
    Private ReadOnly mensajes As New List(Of String)

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    Private Shared Function Dato(nombre As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", nombre)
    End Function

    ''' <summary>
    ''' Finds controls only among the form's direct children; a control nested in a container would
    ''' not be found and the call would throw.
    ''' </summary>
    Private Function Caja(nombre As String) As String
        Return form.Controls(nombre).Text
    End Function

    ''' <summary>
    ''' Clicks a button of the form and answers each modal window it opens: a file dialog is given
    ''' the file (or cancelled when there is none), a MsgBox is read into mensajes and closed.
    ''' </summary>
    Private Sub Pulsar(boton As String, Optional archivo As String = Nothing)
        ' The timer still ticks on the UI thread while PerformClick is blocked, because a modal
        ' dialog or MsgBox runs its own message loop.
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler reloj.Tick,
            Sub()
                ' A window with a modal child open over it is disabled, so this handles only the
                ' topmost modal window; the form itself is skipped.
                For Each ventana In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form AndAlso f.Visible AndAlso f.Enabled).ToList()
                    ' A MsgBox window is recognised by a non-public field of its class; for a file
                    ' dialog the lookup gives Nothing.
                    Dim texto = ventana.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If texto IsNot Nothing Then
                        mensajes.Add(CStr(texto.GetValue(ventana)))
                    ElseIf archivo IsNot Nothing Then
                        Dim controles = Todos(ventana).ToList()
                        ' The file name box is the plain ComboBox (not a subclass) with DropDown
                        ' style.
                        controles.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = archivo
                        Dim abrir = controles.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open")
                        ' Clicked after this tick, so that a window it opens is answered by the next one.
                        abrir.BeginInvoke(New Action(AddressOf abrir.PerformClick))
                        ' Cleared so that a second file dialog opened by the same click is
                        ' cancelled instead of being given the file again.
                        archivo = Nothing
                        Continue For
                    End If
                    ' Closing a file dialog cancels it, and closing a MsgBox dismisses it.
                    ventana.Close()
                Next
            End Sub
        reloj.Start()
        ' Returns only after the click handler and all the modal windows it opens have ended, so
        ' the timer can be disposed right after.
        CType(form.Controls(boton), Button).PerformClick()
        reloj.Dispose()
    End Sub

    Private Shared Function Todos(control As Control) As IEnumerable(Of Control)
        ' Walks depth-first: Prepend puts each child ahead of its own descendants.
        Return control.Controls.Cast(Of Control)().SelectMany(Function(c) Todos(c).Prepend(c))
    End Function

    <Fact>
    Public Sub ElProgramaAbreGeneradorPfxYTerminaAlCerrarla()
        Dim fallo As Exception = Nothing
        ' Main runs on its own STA thread, which Windows Forms requires; any exception it throws
        ' is kept in fallo for the final assertion.
        Dim programa As New Thread(
            Sub()
                Try
                    GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                Catch ex As Exception
                    fallo = ex
                End Try
            End Sub)
        programa.SetApartmentState(ApartmentState.STA)
        programa.Start()
        Dim ventana As Form = Nothing
        ' Polls every 100 ms for the program's window, and stops early if the thread has already
        ' ended.
        While ventana Is Nothing AndAlso programa.IsAlive
            Thread.Sleep(100)
            ventana = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form AndAlso f.Text = "Generador PFX")
        End While
        Assert.True(ventana IsNot Nothing, If(fallo?.ToString(), "the program ended without a window"))
        ' The wait checks that the program stays open instead of returning at once.
        Thread.Sleep(2000)
        Assert.True(programa.IsAlive)
        ' The window belongs to the program's thread, so Close must run there.
        ventana.Invoke(New Action(AddressOf ventana.Close))
        ' The program must end within 10 s once its window is closed.
        Assert.True(programa.Join(10000))
        Assert.Null(fallo)
    End Sub

    <Fact>
    Public Sub ExaminarCertificadoMuestraSusDatos()
        Pulsar("btnSeleccionarCertificado", Dato("csd.cer"))

        Dim referencia As New X509Certificate2(Dato("csd.cer"))
        Assert.Empty(mensajes)
        Assert.Equal(Dato("csd.cer"), Caja("txtDirCertificado"))
        Assert.Equal("EMPRESA DEMO SA DE CV", Caja("txtRazonSocial"))
        Assert.Contains("OU=SUCURSAL 1", Caja("txtDatosCert"))
        ' Dates are compared only to the day, as strings in the current culture.
        Assert.Equal(CStr(referencia.NotBefore.Date), Caja("txtCertValidoDesde"))
        Assert.Equal(CStr(referencia.NotAfter.Date), Caja("txtCertValidoHasta"))
        Assert.Equal("30001000000300023708", Caja("txtNumSerieCert"))
        Assert.Equal("Tipo de Certificado: CSD", Caja("lblTipoCertificado"))
    End Sub

    <Fact>
    Public Sub ObtenerDatosCerDistingueFielCaducadoYArchivoInvalido()
        form.Controls("txtDirCertificado").Text = Dato("fiel.cer")
        ' Called directly, without a dialog, so no message is expected here.
        form.ObtenerDatosCer()
        Assert.Equal("Tipo de Certificado: FIEL", Caja("lblTipoCertificado"))

        Pulsar("btnSeleccionarCertificado", Dato("vencido.cer"))
        Assert.StartsWith("El Certificado a Caducado con fecha: ", Assert.Single(mensajes))
        Assert.All({"txtDirCertificado", "txtDatosCert", "txtCertValidoDesde", "txtCertValidoHasta", "txtNumSerieCert"},
                   Sub(nombre) Assert.Equal("", Caja(nombre)))

        Pulsar("btnSeleccionarCertificado", Dato("csd.key"))
        ' The second message comes from reading a key file as a certificate; its prefix is the one
        ' Cert.LoadFromFile writes into LastErrorText.
        Assert.StartsWith("LoadFromFile: ", mensajes(1))
    End Sub

    <Fact>
    Public Sub ExaminarLlaveEscribeSuRuta()
        Pulsar("btnSeleccionarLlave", Dato("csd.key"))

        Assert.Equal(Dato("csd.key"), Caja("txtDirLlave"))
    End Sub

    <Fact>
    Public Sub GenerarDescifraLaLlaveYSeDetieneEnLaLicenciaDeChilkat()
        form.Controls("txtDirCertificado").Text = Dato("csd.cer")
        form.Controls("txtDirLlave").Text = Dato("csd.key")
        form.Controls("txtContraseñaLlavePrivada").Text = "clave123"

        ' No file is given, so any file dialog would be cancelled; the single message is the
        ' refusal that Rsa.UnlockComponent writes.
        Pulsar("btnGenerarPFX")

        Assert.Contains("not unlocked", Assert.Single(mensajes))
    End Sub

    <Fact>
    Public Sub GenerarExigeCertificadoLlaveYContraseñaCorrecta()
        ' Each step corrects one input, so each click stops at the next check; this gives four
        ' messages in check order.
        form.Controls("txtDirCertificado").Text = Dato("no-existe.cer")
        Pulsar("btnGenerarPFX")
        form.Controls("txtDirCertificado").Text = Dato("csd.cer")
        form.Controls("txtDirLlave").Text = Dato("no-existe.key")
        Pulsar("btnGenerarPFX")
        form.Controls("txtDirLlave").Text = Dato("csd.key")
        Pulsar("btnGenerarPFX")
        form.Controls("txtContraseñaLlavePrivada").Text = "otra"
        Pulsar("btnGenerarPFX")

        Assert.Equal({"No ha selecciona el Certificado de Sellos o el archivo no existe.",
                      "No ha seleccionado la llave privada del certificado correspondiente o el archivo no existe.",
                      "No ha insertado la contraseña del Certificado de sellos.",
                      "La contraseña de la Llave Privada es incorrecta!"}, mensajes)
    End Sub
End Class
