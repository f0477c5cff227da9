''' <summary>
''' Uses the page in headless Chromium, as a doctor does, so that the page's own script runs.
''' </summary>
Module Navegador

    ''' <summary>A browser signed in at the sign-in page and back at the page with its waiting list.</summary>
    Function Abrir(ByVal usuario As String, ByVal clave As String) As ChromeDriver
        Dim opciones As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        opciones.AddArguments("--headless", "--no-sandbox", "--window-size=1280,1024")
        Dim navegador As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), opciones)
        navegador.Navigate().GoToUrl(Url & Pagina)
        navegador.FindElement(By.Name("usuario")).SendKeys(usuario)
        navegador.FindElement(By.Name("clave")).SendKeys(clave & Keys.Enter)
        Esperar(navegador, Function() navegador.FindElements(By.CssSelector("#divpacientes .styleface")).Count > 0)
        Return navegador
    End Function

    ''' <summary>Waits until the condition holds and the page has no request pending.</summary>
    Sub Esperar(ByVal navegador As ChromeDriver, ByVal condicion As Func(Of Boolean))
        Dim espera As New WebDriverWait(navegador, TimeSpan.FromSeconds(10))
        espera.Until(Function(n) condicion() AndAlso CBool(navegador.ExecuteScript("return jQuery.active == 0")))
    End Sub

    ''' <summary>Clicks the button of the waiting patient whose name starts with the text.</summary>
    Sub Elegir(ByVal navegador As ChromeDriver, ByVal paciente As String)
        navegador.FindElement(By.CssSelector("#divpacientes .styleface[value^='" & paciente & "']")).Click()
        Esperar(navegador, Function() navegador.FindElements(By.CssSelector("img.map")).Any(Function(i) i.Displayed))
    End Sub

    ''' <summary>Clicks the body map at a point of its image, and returns the subparts it shows.</summary>
    Function Tocar(ByVal navegador As ChromeDriver, ByVal x As Integer, ByVal y As Integer) As IWebElement()
        Dim imagen = navegador.FindElements(By.CssSelector("img.map")).First(Function(i) i.Displayed)
        Dim acciones As New Interactions.Actions(navegador)
        acciones.ScrollToElement(imagen).Perform()
        acciones.MoveToElement(imagen, x - imagen.Size.Width \ 2, y - imagen.Size.Height \ 2).Click().Perform()
        Return SubPartesMostradas(navegador)
    End Function

    ''' <summary>Waits for the subparts box that a click on the body map opens, and returns its links.</summary>
    Function SubPartesMostradas(ByVal navegador As ChromeDriver) As IWebElement()
        Esperar(navegador, Function() navegador.FindElement(By.Id("divsubpartes")).Displayed)
        Return navegador.FindElements(By.CssSelector("#detalledepartes a")).ToArray()
    End Function

    ''' <summary>The texts of the symptoms offered in the symptoms list.</summary>
    Function SintomasOfrecidos(ByVal navegador As ChromeDriver) As String()
        Return navegador.FindElements(By.CssSelector("#dropsintomasui option")).Select(Function(o) o.GetAttribute("text")).ToArray()
    End Function

End Module
