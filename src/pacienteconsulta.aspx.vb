Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class for ~/privado/pacienteconsulta.aspx. It builds the whole response from three
    ''' parts in a fixed order: the head literal, the server form, and the closing literal. The page
    ''' behaviour lives in the script inside the head literal, which talks to the clinic's web
    ''' services, and in the base class privado_pacienteconsulta.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class privado_pacienteconsulta_aspx
        Inherits Global.privado_pacienteconsulta

        ''' <summary>
        ''' Shared across all instances in the application, so the dependency list is built once, by
        ''' the first instance, and reused by every later request. It holds no per-request data.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the wrapped list of the .aspx and .vb files this page depends on. Each instance
        ''' re-registers it in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request, because a page instance serves a single request.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Tells the runtime which virtual path this instance stands for. It must match the
            ' path listed in the dependencies below.
            Me.AppRelativeVirtualPath = "~/privado/pacienteconsulta.aspx"
            ' Only the first instance builds the dependency list. If two first requests run at the
            ' same time, both simply assign an equal list.
            If Not __initialized Then
                ' In Visual Basic the bound given is the upper index, so this array has two slots,
                ' 0 and 1.
                Dim dependencies(1) As String
                ' The first entry is the markup file itself. Its path is the same string as
                ' AppRelativeVirtualPath above.
                dependencies(0) = "~/privado/pacienteconsulta.aspx"
                ' The second entry is the code file behind the page. Together the two entries make
                ' up the whole dependency list.
                dependencies(1) = "~/privado/pacienteconsulta.aspx.vb"
                ' A change to either file invalidates the page, so both must be listed.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after the wrapped list has been stored. If
                ' GetWrappedFileDependencies throws, the flag stays False and the next instance
                ' builds the list again.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds and is set for the current request. 30000000 seconds is
            ' about 347 days (30000000 / 86400), so this page's requests are in practice not cut
            ' short by its own timeout.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' With False, handlers named like Page_Load are not hooked up by name. Handlers in the
        ''' base class need an explicit Handles clause to run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' The property returns a constant, so the setting is fixed for the page type and
                ' never changes between requests.
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The function below builds the first child of the page. It holds the doctype, the whole
        ''' head and the opening body tag, in one literal.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            ' The string goes to the response exactly as written, with no encoding, so it is the
            ' whole client side of the page: stylesheets, library scripts, a style block and two
            ' inline script blocks. The jQuery script must load before every plugin script after
            ' it, because each plugin attaches itself to the jQuery object while it loads. The
            ' multiselect plugin loads after the style block but still before the inline script
            ' that calls .multiselect on the symptom list.
            Return New LiteralControl(vbCrLf &
                vbCrLf &
                "<!doctype html>" & vbCrLf &
                "<html lang=""en"">" & vbCrLf &
                vbCrLf &
                "<head>" & vbCrLf &
                vbTab & "<meta charset=""utf-8""/>" & vbCrLf &
                vbTab & "<title> VIDA * PLENA Online</title>" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""../css/layout.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""../css/sexyalertbox.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""../js/sexy-tooltips/hulk.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                "    <link href=""source/jquery.fancybox.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                "    <link href=""../css/notifications.css"" rel=""stylesheet"" type=""text/css"" />" & vbCr &
                "    <link rel=""stylesheet"" type=""text/css"" href=""../css/jquery.multiselect.css"" />" & vbCrLf &
                "    <link rel=""stylesheet"" type=""text/css"" href=""../css/jquery-ui-1.8.24.custom.css"" />" & vbCrLf &
                "    <link href=""../css/estiloslider.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "    <!--[if lt IE 9]>" & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""css/ie.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                vbTab & "<script src=""http://html5shim.googlecode.com/svn/trunk/html5.js""></script>" & vbCrLf &
                vbCrLf &
                vbTab & "<![endif]-->" & vbCrLf &
                vbTab & "<!--<script src=""../js/jquery-1.5.2.min.js"" type=""text/javascript""></script>-->" & vbCrLf &
                "    <script src=""../js/jquery-1.8.2.min.js"" type=""text/javascript""></script>" & vbCrLf &
                "    " & vbCrLf &
                "    <script type=""text/javascript"" src=""../js/jquery-ui-1.8.24.custom.min.js""></script>" & vbCrLf &
                "        <script src=""source/jquery.fancybox.pack.js"" type=""text/javascript""></script>" & vbCrLf &
                vbCrLf &
                "    <script type=""text/javascript"" src=""../js/map.hilight.js""></script>" & vbCrLf &
                vbTab & "<script src=""../js/hideshow.js"" type=""text/javascript""></script>" & vbCrLf &
                vbTab & "<script src=""../js/jquery.tablesorter.min.js"" type=""text/javascript""></script>" & vbCrLf &
                vbTab & "<script type=""text/javascript"" src=""../js/jquery.equalHeight.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../js/jquery.easing.1.3.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../js/sexyalertbox.v1.2.jquery.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../js/sexy-tooltips.v1.1.jquery.js""></script>" & vbCr &
                "    <script type=""text/javascript"" src=""../js/acordion.js""></script>" & vbCrLf &
                "    <script src=""../js/vallenato.js"" type=""text/javascript"" charset=""utf-8""></script>" & vbCr &
                "    <script src=""../js/mylibs/jquery.notifications.js"" type=""text/javascript""></script>" & vbCrLf &
                vbCrLf &
                "<style type=""text/css"">" & vbCrLf &
                "    " & vbCrLf &
                ".filareceta" & vbCrLf &
                "{" & vbCrLf &
                "    width:200px;" & vbCrLf &
                "    float: left;" & vbCrLf &
                "    }" & vbCrLf &
                "        " & vbCrLf &
                ".filareceta h3 {" & vbCrLf &
                "    display: block;" & vbCrLf &
                "    font-size: 1.17em;" & vbCrLf &
                "    margin-before: 1em;" & vbCrLf &
                "    margin-after: 1em;" & vbCrLf &
                "    margin-start: 0;" & vbCrLf &
                "    margin-end: 0;" & vbCrLf &
                "    font-weight: bold; " & vbCrLf &
                "}" & vbCrLf &
                "        " & vbCrLf &
                "h3 {" & vbCrLf &
                "    display: block;" & vbCrLf &
                "    font-size: 1.05em;" & vbCrLf &
                "    margin-left:10px;" & vbCrLf &
                "    font-weight: bold;" & vbCrLf &
                "}" & vbCrLf &
                "</style>" & vbCrLf &
                vbCrLf &
                "    <!--<script type=""text/javascript"" src=""http://ajax.googleapis.com/ajax/libs/jquery/1/jquery.js""></script>-->" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "    <script type=""text/javascript"" src=""../js/jquery.multiselect.js""></script>" & vbCr & vbCrLf &
                "<script type=""text/javascript"" language=""javascript"">" & vbCrLf &
                vbCrLf &
                "    var filassintomas = 0;" & vbCrLf &
                "    var filasindicaciones = 0;" & vbCrLf &
                "    var filasmedicamentos = 0;" & vbCrLf &
                vbCrLf &
                "    $(document).ready(function () {" & vbCrLf &
                "        var slides;" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        $("".next"").click(function () {" & vbCrLf &
                "            mover('right');" & vbCrLf &
                "        });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        $("".prev"").click(function () {" & vbCrLf &
                "            mover('left');" & vbCrLf &
                "        });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbCrLf &
                "        function mover(direction) {" & vbCrLf &
                vbCrLf &
                "            slides = $('#slider .slidesContainer > .slide');" & vbCrLf &
                vbCrLf &
                "            $('#slider .slidesContainer').css('width', slides[0].offsetWidth * slides.length);" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbCrLf &
                vbCrLf &
                "            //Calcula la posiciÃ³n actual del contenedor" & vbCrLf &
                "            position = $('#slider').scrollLeft();" & vbCrLf &
                "            console.log(""position "" + position);" & vbCrLf &
                "            //Calcula la anchura total menos el Ãºltimo slide." & vbCrLf &
                "            //Se usa para calcular cuando el scroll llega al final." & vbCrLf &
                "            totalWidth = (slides.length * slides[0].offsetWidth) - slides[0].offsetWidth" & vbCrLf &
                vbCrLf &
                "            //Se comprueba la variable direction para hacer el scroll hacia izquierda o derecha" & vbCrLf &
                "            switch (direction) {" & vbCrLf &
                "                case 'right': //Derecha" & vbCrLf &
                "                    if (position + slides[0].offsetWidth > totalWidth) { //Si la siguiente posiciÃ³n se sale del contenedor, vuelve al principio." & vbCrLf &
                "                        $('#slider:not(:animated)').animate({ scrollLeft: 0 }, 1000);" & vbCrLf &
                "                    } else { //Si no es el final, suma a la posiciÃ³n actual la anchura del slide." & vbCrLf &
                "                        $('#slider:not(:animated)').animate({ scrollLeft: position + slides[0].offsetWidth }, 1000);" & vbCrLf &
                "                    }" & vbCrLf &
                "                    break;" & vbCrLf &
                vbCrLf &
                "                case 'left': //Izquierda" & vbCrLf &
                "                    if (position - slides[0].offsetWidth < 0) { //Si la siguiente posiciÃ³n se sale del contenedor, vuelve al final." & vbCrLf &
                "                        $('#slider:not(:animated)').animate({ scrollLeft: totalWidth }, 1000);" & vbCrLf &
                "                    } else { //Si no es el final, resta a la posiciÃ³n actual la anchura del slide." & vbCrLf &
                "                        $('#slider:not(:animated)').animate({ scrollLeft: position - slides[0].offsetWidth }, 1000);" & vbCrLf &
                "                    }" & vbCrLf &
                "                    break;" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "    });" & vbCrLf &
                vbCrLf &
                "    function mensajecorrecto(mensaje) {" & vbCrLf &
                "        $.jGrowl(mensaje, { theme: 'success' });" & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "    function mensajeerror(mensaje) {" & vbCrLf &
                "        $.jGrowl(mensaje, { theme: 'error' });" & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "    function mensajeadvertencia(mensaje) {" & vbCrLf &
                "        $.jGrowl(mensaje, { theme: 'warning' });" & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "    function escapehtml(texto) {" & vbCrLf &
                "        return String(texto).replace(/&/g, '&amp;').replace(/</g, '&lt;').replace(/>/g, '&gt;').replace(/""/g, '&quot;').replace(/'/g, '&#39;');" & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "    //PARA EL DROP DONDE APARECEN LOS SINTOMAS" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "    //PARA EL DROP DONDE APARECEN LOS SINTOMAS" & vbCrLf &
                "    $(function () {" & vbCrLf &
                vbCrLf &
                "        $(""#dropsintomasui"").multiselect({" & vbCrLf &
                "            click: function (event, ui) {" & vbCrLf &
                vbCrLf &
                "                if (ui.checked) {" & vbCrLf &
                "                    var existe = existeelemento('detallesintomasagregados', ui.value);" & vbCrLf &
                vbCrLf &
                "                    if (existe == false) {" & vbCrLf &
                vbCrLf &
                "                        var html = '';" & vbCrLf &
                "                        html += '<tr id=""filasintoma' + filassintomas + '"">' +" & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "        '<td id=""obssintoma'+ filassintomas +'"" style=""display:none;""></td>' +" & vbCrLf &
                "                            '<td><img id=""sintobs' + filassintomas + '"" src=""../images/icn_new_article.png"" onclick=""agregarobservaciones(this.id);"" style=""cursor:pointer;"" title=""Agregar observaciones""/></td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td style=""display:none;"">' + escapehtml(ui.value) + '</td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td style=""color:Green;font-weight:bolder;"">' + escapehtml(ui.text) + '</td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td><img id=""sint' + filassintomas + '"" src=""../images/icn_trash.png"" onclick=""eliminafilasintomas(this.id);"" style=""cursor:pointer;"" title=""Eliminar""/></td>' +" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "       '</tr>';" & vbCrLf &
                "                        $(""#detallesintomasagregados"").append(html);" & vbCrLf &
                "                        filassintomas++;" & vbCrLf &
                "                    }" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    if (existe == false) {" & vbCrLf &
                "                        //var posicion = seleccionaoption(ui.value);" & vbCrLf &
                "                        //document.getElementById('dropsintomas').remove(posicion);" & vbCrLf &
                "                    }" & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                "        });" & vbCrLf &
                "    });" & vbCrLf &
                vbCrLf &
                "    function seleccionaoption(val) {" & vbCrLf &
                "        var resultado = 0;" & vbCrLf &
                vbCrLf &
                "        for (var indice = 0; indice < document.getElementById('dropsintomas').length; indice++) {" & vbCrLf &
                vbCrLf &
                "            if (document.getElementById('dropsintomas').options[indice].value == val) {" & vbCrLf &
                "                resultado = indice;" & vbCrLf &
                "                break;" & vbCrLf &
                "            }" & vbCrLf &
                "        }" & vbCrLf &
                "        return resultado;" & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "    function leerchecks() {" & vbCrLf &
                "        var values = $(""#dropmedicinaui"").val();" & vbCrLf &
                "        " & vbCrLf &
                "        /*MEDICINA*/" & vbCrLf &
                "        var arregloMedicina = new Array();" & vbCrLf &
                "        for (i = 0; i < values.length; i++) {" & vbCrLf &
                "            arregloMedicina.push({ idmedicina: values[i] });" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                "        " & vbCrLf &
                vbCrLf &
                "        /*TRATAMIENTO*/" & vbCrLf &
                "        var droptratamiento = document.getElementById(""droptratamiento"");" & vbCrLf &
                "        var arregloTratamiento = new Array();" & vbCrLf &
                "        for (var i = 0; i < droptratamiento.length; i++) {" & vbCrLf &
                "            opt = droptratamiento[i];" & vbCrLf &
                "            arregloTratamiento.push({ idtratamiento: opt.value });" & vbCrLf &
                "        }" & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "    $(function () {" & vbCrLf &
                "        $('.map').maphilight({" & vbCrLf &
                "            fillColor: '008800'" & vbCrLf &
                "        });" & vbCrLf &
                "        $('#hilightlink').mouseover(function (e) {" & vbCrLf &
                "            $('#square2').mouseover();" & vbCrLf &
                "        }).mouseout(function (e) {" & vbCrLf &
                "            $('#square2').mouseout();" & vbCrLf &
                "        }).click(function (e) { e.preventDefault(); });" & vbCrLf &
                "        $('#starlink').click(function (e) {" & vbCrLf &
                "            e.preventDefault();" & vbCrLf &
                "            var data = $('#star').data('maphilight') || {};" & vbCrLf &
                "            data.neverOn = !data.neverOn;" & vbCrLf &
                "            $('#star').data('maphilight', data);" & vbCrLf &
                "        });" & vbCrLf &
                "        $('#star,#starlink2').click(function (e) {" & vbCrLf &
                "            e.preventDefault();" & vbCrLf &
                "            var data = $('#star').mouseout().data('maphilight') || {};" & vbCrLf &
                "            data.alwaysOn = !data.alwaysOn;" & vbCrLf &
                "            $('#star').data('maphilight', data).trigger('alwaysOn.maphilight');" & vbCrLf &
                "        });" & vbCrLf &
                "    });" & vbCrLf &
                vbCrLf &
                "</script>" & vbCrLf &
                vbTab & "<script type=""text/javascript"">" & vbCrLf &
                vbTab & "    function consultaiterativa() {" & vbCrLf &
                "//" & vbTab & "        var numeropacientes = document.getElementById('lblnumeropacientes').innerHTML;" & vbCrLf &
                vbCrLf &
                "//" & vbTab & "        $.ajax({" & vbCrLf &
                "//" & vbTab & "            type: ""POST""," & vbCrLf &
                "//" & vbTab & "            url: ""../WSConsultamedica.asmx/ConsultaPacientesEnespera""," & vbCrLf &
                "//" & vbTab & "            data: '{contador:' + numeropacientes + ',usuario:""' + document.getElementById('idusuario').innerHTML + '""}'," & vbCrLf &
                "//" & vbTab & "            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "//" & vbTab & "            dataType: ""json""," & vbCrLf &
                "//" & vbTab & "            success: consultadinamicasi," & vbCrLf &
                "//" & vbTab & "            error: consultadinamicano" & vbCrLf &
                vbTab & "        //" & vbTab & "        });" & vbCrLf &
                vbTab & "        creapacientesenespera();" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function consultadinamicasi(msg) {" & vbCrLf &
                vbTab & "        var numeropacientes = document.getElementById('lblnumeropacientes');" & vbCrLf &
                vbTab & "        if (parseInt(msg.d) > parseInt(numeropacientes.innerHTML)) {" & vbCrLf &
                vbTab & "            numeropacientes.innerHTML = msg.d;" & vbCrLf &
                vbTab & "            creapacientesenespera();" & vbCrLf &
                vbTab & "        }" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function consultadinamicano(msg) {" & vbCrLf &
                vbTab & "        mensajeerror(msg.responseText);" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function creapacientesenespera() {" & vbCrLf &
                vbTab & "        var cadenabusqueda = """";" & vbCrLf &
                "        //ESTO FUNCIONABA PARA QUE SOLO FUERA MOSTRANDO LOS PACIENTES QUE SE LES ACABA DE ASIGNAR CITA, AHORA VA A TRAER TODOS" & vbCrLf &
                "//" & vbTab & "        $(""#divpacientes .styleface"").each(function (index) {" & vbCrLf &
                "//" & vbTab & "            var identificador = $(this).attr(""id"");" & vbCrLf &
                "//" & vbTab & "            cadenabusqueda = cadenabusqueda + ',' + identificador;" & vbCrLf &
                "//" & vbTab & "        });" & vbCrLf &
                vbCrLf &
                vbTab & "        $.ajax({" & vbCrLf &
                vbTab & "            type: ""POST""," & vbCrLf &
                vbTab & "            url: ""../WSConsultamedica.asmx/ConsultaCreaPacientes""," & vbCrLf &
                vbTab & "            data: '{cadenabusqueda:""' + cadenabusqueda + '"",usuario: ""' + document.getElementById('idusuario').innerHTML + '""}'," & vbCrLf &
                vbTab & "            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                vbTab & "            dataType: ""json""," & vbCrLf &
                vbTab & "            success: creapacientessi," & vbCrLf &
                vbTab & "            error: creapacientesno" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function creapacientessi(msg) {" & vbCrLf &
                vbTab & "        $(""#divpacientes"").html("""");" & vbCrLf &
                vbTab & "        var html = '';" & vbCrLf &
                vbTab & "        var n = 0;" & vbCrLf &
                vbTab & "        $.each(msg.d, function () {" & vbCrLf &
                vbCrLf &
                vbTab & "            html += '<tr><td>'+escapehtml(this.correlativo)+'</td><td><input type=""button"" value=""' + escapehtml(this.nombrepaciente) + '"" id=""' + escapehtml(this.idpaciente) + '"" class=""styleface""/></td></tr>';" & vbCrLf &
                vbTab & "            n++;" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbTab & "        $(""#divpacientes"").append(html);" & vbCrLf &
                vbTab & "        document.getElementById('lblnumeropacientes').innerHTML = n;" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function creapacientesno(msg) { mensajeerror(msg.responseText); }" & vbCrLf &
                vbCrLf &
                vbTab & "    function determinamedico() {" & vbCrLf &
                vbTab & "        $.ajax({" & vbCrLf &
                vbTab & "            type: ""POST""," & vbCrLf &
                vbTab & "            url: ""../WSPaciente.asmx/DeterminaMedico""," & vbCrLf &
                vbTab & "            data: '{idusuario: ""' + document.getElementById('idusuario').innerHTML + '""}'," & vbCrLf &
                vbTab & "            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                vbTab & "            dataType: ""json""," & vbCrLf &
                vbTab & "            success: medicosi," & vbCrLf &
                vbTab & "            error: medicono" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                "        function medicosi(msg){}" & vbCrLf &
                vbCrLf &
                "        function medicono(msg) { }" & vbCrLf &
                vbCrLf &
                "        function mostrarmodal(control) {" & vbCrLf &
                "            $.fancybox.open(""#"" + control);" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        //##############NUEVA FORMA DE MOSTRAR EL HISTORIAL#################" & vbCrLf &
                "        function mostrarhistorialnuevo(valor) {" & vbCrLf &
                "            var pacienteactivo = document.getElementById('pacienteactivo');" & vbCrLf &
                vbCrLf &
                "            if (!pacienteactivo.value)" & vbCrLf &
                "                mensajeadvertencia(""No ha seleccionado un paciente"");" & vbCrLf &
                "            else {" & vbCrLf &
                "                $.ajax({" & vbCrLf &
                "                    type: ""POST""," & vbCrLf &
                "                    url: ""../WSConsultamedica.asmx/ConsultaHistorialNuevo""," & vbCrLf &
                "                    data: '{idpaciente: ""' + pacienteactivo.value + '"",tipoconsulta: ""' + valor + '""}'," & vbCrLf &
                "                    contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                    dataType: ""json""," & vbCrLf &
                "                    success: historialNuevosi," & vbCrLf &
                "                    error: historialno" & vbCrLf &
                "                });" & vbCrLf &
                "            }" & vbCrLf &
                "        }" & vbCrLf &
                "        function historialNuevosi(msg) {" & vbCrLf &
                "            $(""#slidesContainer"").html("""");" & vbCrLf &
                "            var htmlindicacion ='';" & vbCrLf &
                "            var htmlmedicamento = '';" & vbCrLf &
                "            var htmlsintoma = '';" & vbCrLf &
                "            var htmlfooter = '</table></div></article>';" & vbCrLf &
                "            var n = 0;" & vbCrLf &
                "            $.each(msg.d, function () {" & vbCrLf &
                "                //#### INDICACIONES ####//" & vbCrLf &
                "                htmlindicacion = '<article class=""module width_full"">' +" & vbCrLf &
                "                '<header><h3>Indicaciones</h3></header>' +" & vbCrLf &
                "                '<div class=""message_list_historial"">' +" & vbCrLf &
                "                '<table class=""sorter"" style=""width:100%;"" cellpadding=""1"" cellspacing=""0"">';" & vbCrLf &
                "                $.each(this.indicacion, function () {" & vbCrLf &
                "                    htmlindicacion += '<tr><td style=""width:5%;""></td><td style=""width:30%;"">' +" & vbCrLf &
                "                    '<strong>' + escapehtml(this.nombre) + '</strong></td><td style=""width:50%;"">' + escapehtml(this.observaciones) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                });" & vbCrLf &
                vbCrLf &
                "                htmlindicacion += htmlfooter;" & vbCrLf &
                vbCrLf &
                "                //#### MEDICAMENTOS ####//" & vbCrLf &
                "                htmlmedicamento = '<article class=""module width_full"">' +" & vbCrLf &
                "                '<header><h3>Medicamentos</h3></header>' +" & vbCrLf &
                "                '<div class=""message_list_historial"">' +" & vbCrLf &
                "                '<table class=""sorter"" style=""width:100%;"" cellpadding=""1"" cellspacing=""0"">';" & vbCrLf &
                "                $.each(this.medicamento, function () {" & vbCrLf &
                "                    htmlmedicamento += '<tr><td style=""width:5%;""></td><td style=""width:30%;"">' +" & vbCrLf &
                "                    '<strong>' + escapehtml(this.nombre) + '</strong></td><td style=""width:50%;"">' + escapehtml(this.observaciones) + '</td></tr>';" & vbCrLf &
                "                });" & vbCrLf &
                vbCrLf &
                "                htmlmedicamento += htmlfooter;" & vbCrLf &
                vbCrLf &
                "                //#### SINTOMAS ####//" & vbCrLf &
                "                htmlsintoma = '<article class=""module width_full"">' +" & vbCrLf &
                "                '<header><h3>Sintomas</h3></header>' +" & vbCrLf &
                "                '<div class=""message_list_historial"">' +" & vbCrLf &
                "                '<table class=""sorter"" style=""width:100%;"" cellpadding=""1"" cellspacing=""0"">';" & vbCrLf &
                "                $.each(this.sintoma, function () {" & vbCrLf &
                "                    htmlsintoma += '<tr><td style=""width:5%;""></td><td style=""width:30%;"">' +" & vbCrLf &
                "                    '<strong>' + escapehtml(this.nombre) + '</strong></td><td style=""width:50%;"">' + escapehtml(this.observaciones) + '</td></tr>';" & vbCrLf &
                "                });" & vbCrLf &
                vbCrLf &
                "                htmlsintoma += htmlfooter;" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "                jQuery('<div/>', {" & vbCrLf &
                "                    id: 'filareceta' + n," & vbCrLf &
                "                    class: 'slide'," & vbCrLf &
                "                    html: '<h3>'+ escapehtml(this.fecha) +'</h3>'" & vbCrLf &
                "                }).appendTo('#slidesContainer');" & vbCrLf &
                vbCrLf &
                "                $(""#filareceta"" + n).append(htmlsintoma);" & vbCrLf &
                "                $(""#filareceta"" + n).append(htmlmedicamento);" & vbCrLf &
                "                $(""#filareceta"" + n).append(htmlindicacion);" & vbCrLf &
                "                " & vbCrLf &
                "                mostrarmodal('historial');" & vbCrLf &
                vbCrLf &
                "                n++;" & vbCrLf &
                vbCrLf &
                "            });   " & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                "        //##################################################################" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        function mostrarhistorial(valor) {" & vbCrLf &
                "            var pacienteactivo = document.getElementById('pacienteactivo');" & vbCrLf &
                vbCrLf &
                "            if (!pacienteactivo.value)" & vbCrLf &
                "                mensajeadvertencia(""No ha seleccionado un paciente"");" & vbCrLf &
                "            else {" & vbCrLf &
                "                $.ajax({" & vbCrLf &
                "                    type: ""POST""," & vbCrLf &
                "                    url: ""../WSConsultamedica.asmx/ConsultaHistorial""," & vbCrLf &
                "                    data: '{idpaciente: ""' + pacienteactivo.value + '"",tipoconsulta: ""' + valor + '""}'," & vbCrLf &
                "                    contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                    dataType: ""json""," & vbCrLf &
                "                    success: historialsi," & vbCrLf &
                "                    error: historialno" & vbCrLf &
                "                });" & vbCrLf &
                "            }" & vbCrLf &
                "        }" & vbCrLf &
                "        function historialsi(msg) {" & vbCrLf &
                "            $(""#1fila"").html("""");" & vbCrLf &
                "            $(""#2fila"").html("""");" & vbCrLf &
                "            $(""#3fila"").html("""");" & vbCrLf &
                "            " & vbCrLf &
                "            var contenidosintoma = """";" & vbCrLf &
                "            var encabezadosintoma="""";" & vbCrLf &
                "            var piesintoma="""";" & vbCrLf &
                "            var contenidotratamiento="""";" & vbCrLf &
                "            var encabezadotratamiento="""";" & vbCrLf &
                "            var pietratamiento = """";" & vbCrLf &
                "            var contenidomedicamento="""";" & vbCrLf &
                "            var encabezadomedicamento = """";" & vbCrLf &
                "            var piemedicamento = """";" & vbCrLf &
                "            var codigohtmlsintoma = """";" & vbCrLf &
                "            var codigohtmltratamiento = """";" & vbCrLf &
                "            var codigohtmlmedicamento = """";" & vbCrLf &
                "            " & vbCrLf &
                "            var fecha = """";" & vbCrLf &
                "            var contador = 0;" & vbCrLf &
                "            var contadorpie = 0;" & vbCrLf &
                "            $.each(msg.d, function () {" & vbCrLf &
                vbCrLf &
                "                /*SINTOMAS*/" & vbCrLf &
                "                if (fecha != this.fecha) {" & vbCrLf &
                "                    encabezadosintoma += '<article class=""module width_quarter"">'+" & vbCrLf &
                vbTab & vbTab & "        '<header><h3>PACIENTES EN ESPERA</h3></header>'+" & vbCrLf &
                "                '<div class=""message_list"">'+" & vbCrLf &
                "            '<div class=""divsintomas"" style=""float:left;width:200px;"">' +" & vbCrLf &
                "                    '<table class=""bordered"">' +" & vbCrLf &
                "                    '<thead>' +" & vbCrLf &
                "                    '<tr><th>SINTOMAS '+ escapehtml(this.fecha) +'</th></tr>' +" & vbCrLf &
                "                    '</thead><tr>';" & vbCrLf &
                "                    contenidosintoma = '<td>' + escapehtml(this.sintoma) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                    encabezadotratamiento += '<div class=""divtratamiento"" style=""float:left;width:200px;"">' +" & vbCrLf &
                "                    '<table class=""bordered"">' +" & vbCrLf &
                "                    '<thead>' +" & vbCrLf &
                "                    '<tr><th>TRATAMIENTOS ' + escapehtml(this.fecha) + '</th></tr>' +" & vbCrLf &
                "                    '</thead><tr>';" & vbCrLf &
                "                    contenidotratamiento = '<td>' + escapehtml(this.idtratamiento) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                    encabezadomedicamento += '<div class=""divmedicina"" style=""float:left;width:200px;"">' +" & vbCrLf &
                "                    '<table class=""bordered"">' +" & vbCrLf &
                "                    '<thead>' +" & vbCrLf &
                "                    '<tr><th>MEDICAMENTOS ' + escapehtml(this.fecha) + ' </th></tr>' +" & vbCrLf &
                "                    '</thead><tr>';" & vbCrLf &
                "                    contenidomedicamento = '<td>' + escapehtml(this.idmedicina) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                } else {" & vbCrLf &
                "                    encabezadosintoma = """";" & vbCrLf &
                "                    contenidosintoma = '<tr><td>' + escapehtml(this.idtratamiento) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                    encabezadotratamiento = """";" & vbCrLf &
                "                    contenidotratamiento = '<tr><td>' + escapehtml(this.idtratamiento) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                    encabezadomedicamento = """";" & vbCrLf &
                "                    contenidomedicamento = '<tr><td>' + escapehtml(this.idmedicina) + '</td></tr>';" & vbCrLf &
                vbCrLf &
                "                    contador++;" & vbCrLf &
                vbCrLf &
                "                }" & vbCrLf &
                "                if (contador > 0 && fecha != this.fecha) {" & vbCrLf &
                "                    piesintoma = '</table></div>';" & vbCrLf &
                "                    pietratamiento = '</table></div>';" & vbCrLf &
                "                    piemedicamento = '</table></div>';" & vbCrLf &
                vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    piesintoma = """";" & vbCrLf &
                "                    pietratamiento = """";" & vbCrLf &
                "                    piemedicamento = """";" & vbCrLf &
                "                }" & vbCrLf &
                vbCrLf &
                "                codigohtmlsintoma += piesintoma + encabezadosintoma + contenidosintoma;" & vbCrLf &
                "                codigohtmltratamiento += pietratamiento + encabezadotratamiento + contenidotratamiento;" & vbCrLf &
                "                codigohtmlmedicamento += piemedicamento + encabezadomedicamento + contenidomedicamento;" & vbCrLf &
                "                fecha = this.fecha;" & vbCrLf &
                vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            piesintoma = '</table></div></div></article>';" & vbCrLf &
                "            codigohtmlsintoma += piesintoma;" & vbCrLf &
                vbCrLf &
                "            pietratamiento = '</table></div></div></article>';" & vbCrLf &
                "            codigohtmltratamiento += pietratamiento;" & vbCrLf &
                vbCrLf &
                "            piemedicamento = '</table></div></div></article>';" & vbCrLf &
                "            codigohtmlmedicamento += piemedicamento;" & vbCrLf &
                "            " & vbCrLf &
                "            $(""#1fila"").append(codigohtmlsintoma);" & vbCrLf &
                "            $(""#2fila"").append(codigohtmltratamiento);" & vbCrLf &
                "            $(""#3fila"").append(codigohtmlmedicamento);" & vbCrLf &
                "            " & vbCrLf &
                "            mostrarmodal('historial');" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function historialno(msg) { mensajeerror(msg.responseText); }" & vbCrLf &
                vbCrLf &
                "        /*INICIO DEL DOCUMENT READY*/" & vbCrLf &
                vbCrLf &
                "        $(document).ready(function () {" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbCrLf &
                "            $(""#btnagregarobservacion"").click(function () {" & vbCrLf &
                "                //moyo" & vbCrLf &
                "                control = document.getElementById('hobservaciones').value;" & vbCrLf &
                "                var correlativo = control.substring(7, control.length);" & vbCrLf &
                "                var objeto = control.substring(0, 7);" & vbCrLf &
                "                var destino = '';" & vbCrLf &
                "                if (objeto == ""sintobs"")" & vbCrLf &
                "                    destino = 'obssintoma' + correlativo" & vbCrLf &
                "                else if (objeto == ""indiobs"")" & vbCrLf &
                "                    destino = 'obsindicacion' + correlativo" & vbCrLf &
                "                else if (objeto == ""mediobs"")" & vbCrLf &
                "                    destino = 'obsmedicamento' + correlativo" & vbCrLf &
                vbCrLf &
                "                var observacion = document.getElementById('txtobservacion');" & vbCrLf &
                vbCrLf &
                "                document.getElementById(destino).innerHTML = observacion.value;" & vbCrLf &
                "                observacion.value = """";" & vbCrLf &
                vbCrLf &
                "                cerrarmodal(""divagregarobservaciones"");" & vbCrLf &
                vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $("".subparte"").live('click', function (e) {" & vbCrLf &
                vbCrLf &
                "                var id = $(this).attr(""id"");" & vbCrLf &
                vbCrLf &
                "                var idparte = id.substring(5, id.length);" & vbCrLf &
                "                var determinaaccion = id.substring(0, 4);" & vbCrLf &
                vbCrLf &
                "                var sexo = document.getElementById('genero').innerHTML;" & vbCrLf &
                vbCrLf &
                "                if (determinaaccion == ""papa"" || determinaaccion == ""hijo"") cargasintomas(idparte);" & vbCrLf &
                vbCrLf &
                "                if (determinaaccion == ""hijo"") {" & vbCrLf &
                "                    $('#divsubpartes').hide();" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    $.ajax({" & vbCrLf &
                "                        type: ""POST""," & vbCrLf &
                "                        url: ""../WSConsultamedica.asmx/cargaSubPartes""," & vbCrLf &
                "                        data: '{idparte: ""' + idparte + '"",sexo: ""' + sexo + '""}'," & vbCrLf &
                "                        contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                        dataType: ""json""," & vbCrLf &
                "                        success: function (msg) {" & vbCrLf &
                vbCrLf &
                "                            var html = '<h1>SUBPARTES</h1>';" & vbCrLf &
                "                            var contador = 0;" & vbCrLf &
                "                            var id = '';" & vbCrLf &
                vbCrLf &
                "                            $.each(msg.d, function () {" & vbCrLf &
                vbCrLf &
                "                                if (parseFloat(this.hijos) > 0) id = 'papa';" & vbCrLf &
                "                                else id = 'hijo';" & vbCrLf &
                vbCrLf &
                "                                html = html + '<a href=""#"" id=""' + id + (contador % 10) + escapehtml(this.idsubparte) + '"" class=""subparte"" >' + escapehtml(this.nombre) + '</a><br/>';" & vbCrLf &
                "                                contador++;" & vbCrLf &
                vbCrLf &
                "                            });" & vbCrLf &
                vbCrLf &
                "                            //$('#divsubpartes').hide();" & vbCrLf &
                "                            e.preventDefault();" & vbCrLf &
                vbCrLf &
                "                            //$('#questionMarkId').html('');" & vbCrLf &
                vbCrLf &
                "                            $('#detalledepartes').html(html);" & vbCrLf &
                vbCrLf &
                "                            $('#divsubpartes').css('position', 'absolute');" & vbCrLf &
                "                            $('#divsubpartes').css('top', e.pageY - 100);" & vbCrLf &
                "                            $('#divsubpartes').css('left', e.pageX);" & vbCrLf &
                "                            $('#divsubpartes').show();" & vbCrLf &
                vbCrLf &
                "                        }," & vbCrLf &
                "                        error: function (msg) { mensajeerror(msg.responseText); }" & vbCrLf &
                "                    });" & vbCrLf &
                "                }" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            /*BOTON HISTORIAL DEL PACIENTE*/" & vbCrLf &
                "            $(""#btnhistorial"").click(function () {" & vbCrLf &
                "                mostrarhistorial(1);" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            /*BOTON HISTORIAL DEL PACIENTE*/" & vbCrLf &
                "            $(""#btnultimareceta"").click(function () {" & vbCrLf &
                "                mostrarhistorialnuevo(2);" & vbCrLf &
                "                //mostrarmodal('historial');" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $(""#btnultimareceta1"").click(function () {" & vbCrLf &
                "                mostrarmodal('historial');" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "            /*BOTON GUARDAR*/" & vbCrLf &
                vbCrLf &
                "            $(""#btnguardar"").click(function () {" & vbCrLf &
                "                var pacienteactivo = document.getElementById('pacienteactivo');" & vbCrLf &
                "                var usuario = document.getElementById('idusuario').innerHTML;" & vbCrLf &
                vbCrLf &
                "                var totalmedicinas = 0;" & vbCrLf &
                "                var totalsintomas = 0;" & vbCrLf &
                "                var totaltratamientos = 0;" & vbCrLf &
                vbCrLf &
                "                if (!pacienteactivo.value) {" & vbCrLf &
                "                    mensajeadvertencia(""No ha seleccionado un paciente"");" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                vbCrLf &
                "                    var idSintoma = '';" & vbCrLf &
                "                    var idIndicacion = '';" & vbCrLf &
                "                    var idMedicamento = '';" & vbCrLf &
                "                    var observaciones = '';" & vbCrLf &
                vbCrLf &
                "                    /*MEDICINA*/" & vbCrLf &
                "                    var arregloMedicina = new Array();" & vbCrLf &
                "                    $('#detallemedicamentosagregados tr').each(function (index) {" & vbCrLf &
                "                        $(this).children(""td"").each(function (index2) {" & vbCrLf &
                "                            switch (index2) {" & vbCrLf &
                "                                case 0:" & vbCrLf &
                "                                    observaciones = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                                case 2:" & vbCrLf &
                "                                    idMedicamento = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                            }" & vbCrLf &
                "                        });" & vbCrLf &
                "                        arregloMedicina.push({ observaciones: observaciones, idmedicina: idMedicamento });" & vbCrLf &
                "                        totalmedicinas++;" & vbCrLf &
                "                    });" & vbCrLf &
                "                    console.log(""total medicinas "" + totalmedicinas);" & vbCrLf &
                "                    /*TRATAMIENTO*/" & vbCrLf &
                "                    var arregloTratamiento = new Array();" & vbCrLf &
                vbCrLf &
                "                    $('#detalleindicacionesagregados tr').each(function (index) {" & vbCrLf &
                "                        $(this).children(""td"").each(function (index2) {" & vbCrLf &
                "                            switch (index2) {" & vbCrLf &
                "                                case 0:" & vbCrLf &
                "                                    observaciones = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                                case 2:" & vbCrLf &
                "                                    idIndicacion = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                vbCrLf &
                "                            }" & vbCrLf &
                "                        });" & vbCrLf &
                "                        arregloTratamiento.push({ observaciones: observaciones, idtratamiento: idIndicacion });" & vbCrLf &
                "                        totaltratamientos++;" & vbCrLf &
                "                    });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "                    /*SINTOMAS*/" & vbCrLf &
                "                    var arregloSintoma = new Array();" & vbCrLf &
                vbCrLf &
                "                    $('#detallesintomasagregados tr').each(function (index) {" & vbCrLf &
                "                        $(this).children(""td"").each(function (index2) {" & vbCrLf &
                "                            switch (index2) {" & vbCrLf &
                "                                case 0:" & vbCrLf &
                "                                    observaciones = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                                case 2:" & vbCrLf &
                "                                    idSintoma = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                vbCrLf &
                "                            }" & vbCrLf &
                "                        });" & vbCrLf &
                "                        arregloSintoma.push({ observaciones: observaciones, idsintoma: idSintoma });" & vbCrLf &
                "                        totalsintomas++;" & vbCrLf &
                vbCrLf &
                "                    });" & vbCrLf &
                vbCrLf &
                "                    var totaldetodo = parseInt(totalmedicinas) + parseInt(totalsintomas) + parseInt(totaltratamientos);" & vbCrLf &
                vbCrLf &
                "                    console.log(arregloSintoma);" & vbCrLf &
                "                    console.log(arregloTratamiento);" & vbCrLf &
                "                    console.log(arregloMedicina);" & vbCrLf &
                vbCrLf &
                "                    if (totaldetodo < 1) {" & vbCrLf &
                "                        mensajeadvertencia(""No ha ingresado datos a la consulta"");" & vbCrLf &
                "                        return;" & vbCrLf &
                "                    }" & vbCrLf &
                vbCrLf &
                "                    $.ajax({" & vbCrLf &
                "                        type: ""POST""," & vbCrLf &
                "                        url: ""../WSConsultamedica.asmx/RecetaGuardar""," & vbCrLf &
                "                        data: ""{'arregloSintoma':"" + JSON.stringify(arregloSintoma) + "",'arregloMedicina':"" + JSON.stringify(arregloMedicina) + "",'arregloTratamiento':"" + JSON.stringify(arregloTratamiento) + "",'usuario':"" + JSON.stringify(usuario) + "",'idpaciente':"" + pacienteactivo.value + ""}""," & vbCrLf &
                "                        contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                        dataType: ""json""," & vbCrLf &
                "                        success: guardarecetasi," & vbCrLf &
                "                        error: guardarecetano" & vbCrLf &
                "                    });" & vbCrLf &
                "                }" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            function guardarecetasi(msg) {" & vbCrLf &
                "                var mensaje = msg.d;" & vbCrLf &
                "                if (mensaje.substring(0, 5) == ""ERROR"") {" & vbCrLf &
                "                    mensajeadvertencia(mensaje);" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    mensajecorrecto(mensaje);" & vbCrLf &
                "                    document.getElementById('cuerpomasculino').style.display = 'none';" & vbCrLf &
                "                    //LIMPIAMOS LOS SELECTS JQUERYUI" & vbCrLf &
                vbCrLf &
                "                    $(""#dropsintomasui"").multiselect(""uncheckAll"");" & vbCrLf &
                "                    //LIMPIAMOS LOS SELECT NORMALES" & vbCrLf &
                "                    $(""#droptratamiento"").html("""");" & vbCrLf &
                "                    $(""#detalleindicacionesagregados"").html("""");" & vbCrLf &
                "                    $(""#detallemedicamentosagregados"").html("""");" & vbCrLf &
                "                    $(""#detallesintomasagregados"").html("""");" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "                    var pacientesesperando = document.getElementById('lblnumeropacientes');" & vbCrLf &
                "                    pacientesesperando.innerHTML = parseInt(pacientesesperando.innerHTML) - 1;" & vbCrLf &
                "                    var pacienteactivo = document.getElementById('pacienteactivo');" & vbCrLf &
                "                    document.getElementById('foto').src = ""../privado/fotos/unknow.jpg"";" & vbCrLf &
                "                    document.getElementById(pacienteactivo.value).style.display = 'none';" & vbCrLf &
                "                    pacienteactivo.value = """";" & vbCrLf &
                vbCrLf &
                "                    document.getElementById('nombre').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('direccion').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('telefono').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('edad').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('estadocivil').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('hijos').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('alergias').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('operaciones').innerHTML = """";" & vbCrLf &
                "                    document.getElementById('recomendado').innerHTML = """";" & vbCrLf &
                vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function guardarecetano(msg) {" & vbCrLf &
                "                mensajeerror(msg.responseText);" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            consultaiterativa();" & vbCrLf &
                vbCrLf &
                "            $(function () {" & vbCrLf &
                "                $(""#txtbusquedatratamiento"").autocomplete({" & vbCrLf &
                "                    source: function (request, response) {" & vbCrLf &
                "                        $.ajax({" & vbCrLf &
                "                            url: ""../WSConsultamedica.asmx/ConsultaTratamiento""," & vbCrLf &
                "                            data: ""{ 'busqueda': "" + JSON.stringify(request.term) + "",'opcion': 1 }""," & vbCrLf &
                "                            dataType: ""json""," & vbCrLf &
                "                            type: ""POST""," & vbCrLf &
                "                            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                            dataFilter: function (data) { return data; }," & vbCrLf &
                "                            success: function (data) {" & vbCrLf &
                "                                response($.map(data.d, function (item) {" & vbCrLf &
                "                                    return {" & vbCrLf &
                "                                        value: item.idtratamiento," & vbCrLf &
                "                                        existencia: item.existencia" & vbCrLf &
                "                                    }" & vbCrLf &
                "                                }))" & vbCrLf &
                "                            }," & vbCrLf &
                "                            error: function (XMLHttpRequest, textStatus, errorThrown) {" & vbCrLf &
                "                                alert(textStatus);" & vbCrLf &
                "                            }" & vbCrLf &
                "                        });" & vbCrLf &
                "                    }," & vbCrLf &
                "                    minLength: 2," & vbCrLf &
                "                    select: seleccionaTratamiento" & vbCrLf &
                "                });" & vbCrLf &
                vbCrLf &
                "                $(""#txtbusquedamedicamento"").autocomplete({" & vbCrLf &
                "                    source: function (request, response) {" & vbCrLf &
                "                        $.ajax({" & vbCrLf &
                "                            url: ""../WSConsultamedica.asmx/ConsultaTratamiento""," & vbCrLf &
                "                            data: ""{ 'busqueda': "" + JSON.stringify(request.term) + "",'opcion': 2 }""," & vbCrLf &
                "                            dataType: ""json""," & vbCrLf &
                "                            type: ""POST""," & vbCrLf &
                "                            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                            dataFilter: function (data) { return data; }," & vbCrLf &
                "                            success: function (data) {" & vbCrLf &
                "                                response($.map(data.d, function (item) {" & vbCrLf &
                "                                    return {" & vbCrLf &
                "                                        value: item.idtratamiento," & vbCrLf &
                "                                        existencia: item.existencia" & vbCrLf &
                "                                    }" & vbCrLf &
                "                                }))" & vbCrLf &
                "                            }," & vbCrLf &
                "                            error: function (XMLHttpRequest, textStatus, errorThrown) {" & vbCrLf &
                "                                alert(textStatus);" & vbCrLf &
                "                            }" & vbCrLf &
                "                        });" & vbCrLf &
                "                    }," & vbCrLf &
                "                    minLength: 2," & vbCrLf &
                "                    select: seleccionaMedicamento" & vbCrLf &
                "                });" & vbCrLf &
                vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "            function seleccionaTratamiento(event, ui) {" & vbCrLf &
                "                var idtratamiento = ui.item.value;" & vbCrLf &
                "                setTimeout('document.getElementById(""txtbusquedatratamiento"").value="""";', 500);" & vbCrLf &
                "                var existencia = ui.item.existencia;" & vbCrLf &
                "                console.log(existencia);" & vbCrLf &
                vbCrLf &
                "                var existe = existeelemento('detalleindicacionesagregados', idtratamiento);" & vbCrLf &
                vbCrLf &
                "                if (existe == false) {" & vbCrLf &
                "                    var html = '';" & vbCrLf &
                "                    html += '<tr id=""filaindicacion' + filasindicaciones + '"">' +" & vbCrLf &
                "                            '<td id=""obsindicacion' + filasindicaciones + '"" style=""display:none;""></td>' +" & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "        '<td><img id=""indiobs' + filasindicaciones + '"" src=""../images/icn_new_article.png"" onclick=""agregarobservaciones(this.id);"" style=""cursor:pointer;"" title=""Agregar observaciones""/></td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td style=""color:Green;font-weight:bolder;"">' + escapehtml(idtratamiento) + '</td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td><img id=""indi' + filasindicaciones + '"" onclick=""eliminafilaindicaciones(this.id);"" style=""cursor:pointer;"" src=""../images/icn_trash.png"" title=""Eliminar""/></td>' +" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "       '</tr>';" & vbCrLf &
                "                    $(""#detalleindicacionesagregados"").append(html);" & vbCrLf &
                "                    filasindicaciones++;" & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function seleccionaMedicamento(event, ui) {" & vbCrLf &
                "                var existencia = ui.item.existencia;" & vbCrLf &
                "                console.log(existencia);" & vbCrLf &
                "                var idtratamiento = ui.item.value;" & vbCrLf &
                "                setTimeout('document.getElementById(""txtbusquedamedicamento"").value="""";', 500);" & vbCrLf &
                "                var existe = existeelemento('detallemedicamentosagregados', idtratamiento);" & vbCrLf &
                "                var estilo = (existencia > 0) ? 'style=""color:Green;font-weight:bolder;""' : 'style=""color:red;font-weight:bolder;""'; " & vbCrLf &
                "                if (existe == false) {" & vbCrLf &
                "                    var html = '';" & vbCrLf &
                "                    html += '<tr id=""filamedicamento' + filasmedicamentos + '"">' +" & vbCrLf &
                "                            '<td id=""obsmedicamento' + filasmedicamentos + '"" style=""display:none;""></td>' +" & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "        '<td><img id=""mediobs' + filasmedicamentos + '"" src=""../images/icn_new_article.png"" onclick=""agregarobservaciones(this.id);"" style=""cursor:pointer;"" title=""Agregar observaciones""/></td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td '+ estilo +'>' + escapehtml(idtratamiento) + '</td>' +" & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        '<td><img id=""medi' + filasmedicamentos + '"" onclick=""eliminafilamedicamentos(this.id);"" src=""../images/icn_trash.png"" style=""cursor:pointer;"" title=""Eliminar""/></td>' +" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "       '</tr>';" & vbCrLf &
                "                    $(""#detallemedicamentosagregados"").append(html);" & vbCrLf &
                "                    filasmedicamentos++;" & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            /*ANCHO DE LOS MULTISELECTS, EN ESTE CASO SOLO APLICA A DROPSINTOMASUI*/" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "            $('.ui-multiselect').css('width', '100%');" & vbCrLf &
                "            var div_ancho = $(""#articlesintomas .ui-multiselect"").width();" & vbCrLf &
                "            $('.ui-multiselect-menu').css('width', div_ancho);" & vbCrLf &
                vbCrLf &
                "            /*EJECUCION DEL EVENTO CLICK DE LOS PACIENTES QUE ESTAN EN ESPERA*/" & vbCrLf &
                "            $(""#btntratamiento"").click(function () {" & vbCrLf &
                vbCrLf &
                "                document.getElementById('txtbusquedatratamiento').value = """";" & vbCrLf &
                "                document.getElementById('txtbusquedatratamiento').focus();" & vbCrLf &
                vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $(""#btnversintomasagregados"").click(function () {" & vbCrLf &
                "                mostrarmodal('divsintomasagregados');" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $(""#btnverindicacionesagregados"").click(function () {" & vbCrLf &
                "                mostrarmodal('divindicacionesagregados');" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $(""#btnvermedicamentosagregados"").click(function () {" & vbCrLf &
                "                mostrarmodal('divmedicamentosagregados');" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $(""#btnmasculino"").live(""click"", function () {" & vbCrLf &
                "                document.getElementById('divgenero').style.display = 'none';" & vbCrLf &
                vbCrLf &
                "                var pacienteactivo = document.getElementById('pacienteactivo').value;" & vbCrLf &
                "                if (!pacienteactivo) {" & vbCrLf &
                "                    mensajeadvertencia(""No ha seleccionado un paciente"");" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    var genero = 'M';" & vbCrLf &
                "                    $.ajax({" & vbCrLf &
                "                        type: ""POST""," & vbCrLf &
                "                        url: ""../WSPaciente.asmx/PacienteGenero""," & vbCrLf &
                "                        data: '{idpaciente: ""' + pacienteactivo + '"",genero: ""' + genero + '""}'," & vbCrLf &
                "                        contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                        dataType: ""json""," & vbCrLf &
                "                        success: generomsi," & vbCrLf &
                "                        error: generono" & vbCrLf &
                "                    });" & vbCrLf &
                "                }" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $(""#btnfemenino"").live(""click"", function () {" & vbCrLf &
                "                document.getElementById('divgenero').style.display = 'none';" & vbCrLf &
                "                document.getElementById('cuerpomasculino').style.display = 'none';" & vbCrLf &
                vbCrLf &
                "                var pacienteactivo = document.getElementById('pacienteactivo').value;" & vbCrLf &
                "                if (!pacienteactivo) {" & vbCrLf &
                "                    mensajeadvertencia(""No ha seleccionado un paciente"");" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    var genero = ""F"";" & vbCrLf &
                "                    $.ajax({" & vbCrLf &
                "                        type: ""POST""," & vbCrLf &
                "                        url: ""../WSPaciente.asmx/PacienteGenero""," & vbCrLf &
                "                        data: '{idpaciente: ""' + pacienteactivo + '"",genero: ""' + genero + '""}'," & vbCrLf &
                "                        contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                        dataType: ""json""," & vbCrLf &
                "                        success: generofsi," & vbCrLf &
                "                        error: generono" & vbCrLf &
                "                    });" & vbCrLf &
                "                }" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            function generomsi(msg) {" & vbCrLf &
                "                mensajecorrecto(msg.d);" & vbCrLf &
                "                $(""#cuerpomasculino"").fadeIn(750);" & vbCrLf &
                "                document.getElementById('genero').innerHTML = 'M';" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function generofsi(msg) {" & vbCrLf &
                "                mensajecorrecto(msg.d);" & vbCrLf &
                "                document.getElementById('genero').innerHTML = 'F';" & vbCrLf &
                "                $(""#cuerpomasculino"").fadeIn(750);" & vbCrLf &
                vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function generono(msg) {" & vbCrLf &
                "                mensajeerror(msg.responseText);" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            /*EJECUCION DEL EVENTO CLICK DE LOS PACIENTES QUE ESTAN EN ESPERA*/" & vbCrLf &
                "            $("".styleface"").live(""click"", function () {" & vbCrLf &
                vbCrLf &
                "                var idpaciente = $(this).attr('id');" & vbCrLf &
                "                document.getElementById('pacienteactivo').value = idpaciente;" & vbCrLf &
                "                $.ajax({" & vbCrLf &
                "                    type: ""POST""," & vbCrLf &
                "                    url: ""../WSPaciente.asmx/PacienteBuscar""," & vbCrLf &
                "                    data: '{idpaciente: ""' + parseInt(idpaciente) + '""}'," & vbCrLf &
                "                    contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                    dataType: ""json""," & vbCrLf &
                "                    success: muestrapacientesi," & vbCrLf &
                "                    error: muestrapacienteno" & vbCrLf &
                "                });" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            function muestrapacientesi(msg) {" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "                $(""#slidesContainer"").html("""");" & vbCrLf &
                "                $.each(msg.d, function () {" & vbCrLf &
                vbCrLf &
                "                    document.getElementById('nombre').innerHTML = escapehtml(this.nombre + "" "" + this.apellido);" & vbCrLf &
                "                    document.getElementById('direccion').innerHTML = escapehtml(this.direccion);" & vbCrLf &
                "                    document.getElementById('telefono').innerHTML = escapehtml(this.telefono);" & vbCrLf &
                "                    document.getElementById('estadocivil').innerHTML = escapehtml(this.estado);" & vbCrLf &
                "                    document.getElementById('edad').innerHTML = escapehtml(this.edad);" & vbCrLf &
                "                    document.getElementById('hijos').innerHTML = escapehtml(this.nhijos);" & vbCrLf &
                "                    document.getElementById('alergias').innerHTML = escapehtml(this.alergias);" & vbCrLf &
                "                    document.getElementById('operaciones').innerHTML = escapehtml(this.operaciones);" & vbCrLf &
                "                    document.getElementById('recomendado').innerHTML = escapehtml(this.recomendado);" & vbCrLf &
                vbCrLf &
                "                    var imagen = this.foto;" & vbCrLf &
                "                    if (imagen == """") document.getElementById('foto').src = ""../privado/fotos/unknow.jpg"";" & vbCrLf &
                "                    else document.getElementById('foto').src = ""../privado/fotos/"" + imagen;" & vbCrLf &
                "                    if (this.genero == ""unknown"" || this.genero == "" "") {" & vbCrLf &
                "                        document.getElementById('genero').innerHTML = """";" & vbCrLf &
                "                        $(""#divgenero"").fadeIn(250);" & vbCrLf &
                "                        document.getElementById('cuerpomasculino').style.display = 'none';" & vbCrLf &
                "                    }" & vbCrLf &
                "                    else if (this.genero == ""M"") {" & vbCrLf &
                "                        document.getElementById('genero').innerHTML = ""M"";" & vbCrLf &
                vbCrLf &
                "                        $(""#cuerpomasculino"").fadeIn(250);" & vbCrLf &
                "                        document.getElementById('divgenero').style.display = 'none';" & vbCrLf &
                "                    }" & vbCrLf &
                "                    else if (this.genero == ""F"") {" & vbCrLf &
                "                        document.getElementById('genero').innerHTML = ""F"";" & vbCrLf &
                vbCrLf &
                "                        $(""#cuerpomasculino"").fadeIn(250);" & vbCrLf &
                "                        document.getElementById('divgenero').style.display = 'none';" & vbCrLf &
                vbCrLf &
                "                    }" & vbCrLf &
                "                });" & vbCrLf &
                "                document.getElementById('dropsintomas').focus();" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function muestrapacienteno(msg) {" & vbCrLf &
                "                mensajeerror(msg.responseText);" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            /*FIN DEL EVENTO CLICK DE LOS PACIENTES EN ESPERA*/" & vbCrLf &
                vbCrLf &
                "            setInterval(""consultaiterativa()"", 60000);" & vbCrLf &
                vbCrLf &
                "        });" & vbCrLf &
                vbCrLf &
                "        //NUEVA CONSULTA DE LAS SUBPARTES DE UNA PARTE DEL CUERPO, EJEMPLO CABEZA: OJOS,CABELLO,OIDOS,NARIZ,BOCA,ETC.    " & vbCrLf &
                "        function cargaSubPartes(idparte) {" & vbCrLf &
                "            var sexo = document.getElementById('genero').innerHTML;" & vbCrLf &
                vbTab & "        " & vbCrLf &
                "            $.ajax({" & vbCrLf &
                "                type: ""POST""," & vbCrLf &
                "                url: ""../WSConsultamedica.asmx/cargaSubPartes""," & vbCrLf &
                "                data: '{idparte: ""' + idparte + '"",sexo:""'+ sexo +'""}'," & vbCrLf &
                "                contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                dataType: ""json""," & vbCrLf &
                "                success: subpartesi," & vbCrLf &
                "                error: subparteno" & vbCrLf &
                "            });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function subpartesi(msg) {" & vbCrLf &
                "            var html = '';" & vbCrLf &
                "            $.each(msg.d, function () {" & vbCrLf &
                "                html=html+'<a href=""#"" id=""'+ escapehtml(this.id) +'"" onclick=""muestrasintomas('+ this.idsubpartedelcuerpo +')>'+escapehtml(this.nombre)+'</a><br/>';" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $('#questionMarkId').hide();" & vbCrLf &
                "            e.preventDefault();" & vbCrLf &
                "            " & vbCrLf &
                "            $('#questionMarkId').html('');" & vbCrLf &
                "            " & vbCrLf &
                "            $('#questionMarkId').html(html);" & vbCrLf &
                "            " & vbCrLf &
                "            $('#questionMarkId').css('position', 'absolute');" & vbCrLf &
                "            $('#questionMarkId').css('top', e.pageY);" & vbCrLf &
                "            $('#questionMarkId').css('left', e.pageX);" & vbCrLf &
                "            $('#questionMarkId').show();" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function subparteno(msg) { mensajeerror(msg.responseText); }" & vbCrLf &
                vbCrLf &
                "        //FIN DE NUEVA CONSULTA DE LAS SUBPARTES//" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbTab & "    function cargasintomas(valor) {" & vbCrLf &
                vbTab & "        var sexo = document.getElementById('genero').innerHTML;" & vbCrLf &
                vbTab & "        $('.active-header').toggleClass('active-header').toggleClass('inactive-header').next().slideToggle().toggleClass('open-content');" & vbCrLf &
                vbTab & "        $('.accordion-header:eq(0)').toggleClass('active-header').toggleClass('inactive-header');" & vbCrLf &
                vbTab & "        $('.accordion-header:eq(0)').next().slideToggle().toggleClass('open-content');" & vbCrLf &
                vbCrLf &
                vbTab & "        $.ajax({" & vbCrLf &
                vbTab & "            type: ""POST""," & vbCrLf &
                vbTab & "            url: ""../WSConsultamedica.asmx/ConsultaDatos""," & vbCrLf &
                vbTab & "            data: '{idsubpartedelcuerpo: ""' + valor + '"",sexo: ""' + sexo + '""}'," & vbCrLf &
                vbTab & "            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                vbTab & "            dataType: ""json""," & vbCrLf &
                vbTab & "            success: datossi," & vbCrLf &
                vbTab & "            error: datosno" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function datossi(msg) {" & vbCrLf &
                vbTab & "        $(""#dropsintomasui"").html("""");" & vbCrLf &
                vbTab & "        var el = $(""#dropsintomasui"").multiselect();" & vbCrLf &
                vbTab & "        $.each(msg.d, function () {" & vbCrLf &
                vbCrLf &
                vbTab & "            var valor = this.idsintoma;" & vbCrLf &
                vbTab & "            var texto = this.descripcion;" & vbCrLf &
                vbTab & "            var opt = $('<option />', { value: valor, text: texto });" & vbCrLf &
                vbTab & "            opt.appendTo(el);" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbCrLf &
                vbTab & "        el.multiselect('refresh');" & vbCrLf &
                vbTab & "        console.log(""fin del que carga los sintomas"");" & vbCrLf &
                vbCrLf &
                vbTab & "        $('.ui-multiselect').css('width', '100%');" & vbCrLf &
                vbTab & "        var div_ancho = $(""#articlesintomas .ui-multiselect"").width();" & vbCrLf &
                vbTab & "        $('.ui-multiselect-menu').css('width', div_ancho);" & vbCrLf &
                vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function datosno(msg) {" & vbCrLf &
                vbTab & "        mensajeerror(msg.responseText);" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbTab & "  " & vbCrLf &
                vbTab & "    function tratamientoerror(msg) {" & vbCrLf &
                vbTab & "        mensajeerror(msg.responseText);" & vbCrLf &
                "        }" & vbCrLf &
                "    " & vbCrLf &
                vbCrLf &
                vbTab & "    //PARA CARGAR MEDICINA " & vbTab & "        " & vbCrLf &
                vbTab & "    function cargamedicina(valor) {" & vbCrLf &
                vbCrLf &
                vbTab & "        $.ajax({" & vbCrLf &
                vbTab & "            type: ""POST""," & vbCrLf &
                vbTab & "            url: ""../WSMedicina.asmx/MedicinaDatos""," & vbCrLf &
                vbTab & "            data: '{}'," & vbCrLf &
                vbTab & "            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                vbTab & "            dataType: ""json""," & vbCrLf &
                vbTab & "            success: medicinasi," & vbCrLf &
                vbTab & "            error: medicinano" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function medicinasi(msg) {" & vbCrLf &
                vbTab & "        $(""#dropmedicinaui"").html("""");" & vbCrLf &
                vbTab & "        var el = $(""#dropmedicinaui"").multiselect();" & vbCrLf &
                vbTab & "        $.each(msg.d, function () {" & vbCrLf &
                vbTab & "            var valor = this.idmedicina;" & vbCrLf &
                vbTab & "            var texto = this.Descripcion;" & vbCrLf &
                vbTab & "            var opt = $('<option />', { value: valor, text: texto });" & vbCrLf &
                vbTab & "            opt.appendTo(el);" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                vbCrLf &
                vbTab & "        el.multiselect('refresh');" & vbCrLf &
                vbCrLf &
                vbTab & "    }" & vbCrLf &
                vbCrLf &
                vbTab & "    function medicinano(msg) {" & vbCrLf &
                vbTab & "        mensajeerror(msg.responseText);" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function existeelemento(tabla, valor) {" & vbCrLf &
                "            var control = false;" & vbCrLf &
                "            $('#' + tabla + ' tr').each(function (index) {" & vbCrLf &
                "                $(this).children(""td"").each(function (index2) {" & vbCrLf &
                "                    switch (index2) {" & vbCrLf &
                "                        case 2:" & vbCrLf &
                "                            if (valor == $(this).text()) {" & vbCrLf &
                "                                " & vbCrLf &
                "                                control = true;" & vbCrLf &
                "                                console.log(""valor control ""+control);" & vbCrLf &
                "                                return false;" & vbCrLf &
                "                                break;" & vbCrLf &
                "                            }" & vbCrLf &
                "                    }" & vbCrLf &
                "                });" & vbCrLf &
                "            });" & vbCrLf &
                "            return control;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function eliminafilasintomas(control) {" & vbCrLf &
                "            console.log(control);" & vbCrLf &
                "            var correlativo = control.substring(4, control.length);" & vbCrLf &
                "            console.log(""correlativo "" + correlativo);" & vbCrLf &
                "            jqRow = $(""#filasintoma"" + correlativo);" & vbCrLf &
                "            jqRow.fadeOut(""slow"", function () {" & vbCrLf &
                "                jqRow.remove();" & vbCrLf &
                "                " & vbCrLf &
                "            });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function eliminafilaindicaciones(control) {" & vbCrLf &
                "            console.log(control);" & vbCrLf &
                "            var correlativo = control.substring(4, control.length);" & vbCrLf &
                "            console.log(""correlativo "" + correlativo);" & vbCrLf &
                "            jqRow = $(""#filaindicacion"" + correlativo);" & vbCrLf &
                "            jqRow.fadeOut(""slow"", function () {" & vbCrLf &
                "                jqRow.remove();" & vbCrLf &
                vbCrLf &
                "            });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function eliminafilamedicamentos(control) {" & vbCrLf &
                "            console.log(control);" & vbCrLf &
                "            var correlativo = control.substring(4, control.length);" & vbCrLf &
                "            console.log(""correlativo "" + correlativo);" & vbCrLf &
                "            jqRow = $(""#filamedicamento"" + correlativo);" & vbCrLf &
                "            jqRow.fadeOut(""slow"", function () {" & vbCrLf &
                "                jqRow.remove();" & vbCrLf &
                vbCrLf &
                "            });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function agregarobservaciones(control) {" & vbCrLf &
                "            console.log(control);" & vbCrLf &
                "            mostrarmodal(""divagregarobservaciones"");" & vbCrLf &
                "            var correlativo = control.substring(7, control.length);" & vbCrLf &
                "            var objeto = control.substring(0, 7);" & vbCrLf &
                "            document.getElementById('hobservaciones').value = control;" & vbCrLf &
                "            console.log(objeto);" & vbCrLf &
                "            console.log(correlativo);" & vbCrLf &
                "            var origen = '';" & vbCrLf &
                "            if (objeto == ""sintobs"")" & vbCrLf &
                "                origen = 'obssintoma' + correlativo" & vbCrLf &
                "            else if (objeto == ""indiobs"")" & vbCrLf &
                "                origen = 'obsindicacion' + correlativo" & vbCrLf &
                "            else if (objeto == ""mediobs"")" & vbCrLf &
                "                origen = 'obsmedicamento' + correlativo" & vbCrLf &
                vbCrLf &
                "            var observacion = document.getElementById('txtobservacion');" & vbCrLf &
                vbCrLf &
                "            observacion.value= document.getElementById(origen).innerHTML;" & vbCrLf &
                "            observacion.focus();" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function cerrarmodal(control) {" & vbCrLf &
                "            $.fancybox.close(""#"" + control)" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "</script>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "</head>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "<body>" & vbCrLf)
        End Function

        ''' <summary>
        ''' The function below builds the first child of the server form. The hidden input has no
        ''' name attribute, so a browser never includes it in a form post. Its value lives only in
        ''' the page and is read and written by the script.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As LiteralControl
            ' Opens the page header and the user bar. The hidden #pacienteactivo is the only place
            ' the script keeps the chosen patient id; it starts empty, which every handler reads
            ' as no patient chosen. The literal ends inside an open paragraph after the caption,
            ' so the user label added next renders as the name and the following literal closes
            ' the paragraph.
            Return New LiteralControl(vbCrLf &
                vbTab & "<header id=""header"">" & vbCrLf &
                vbTab & vbTab & "<hgroup>" & vbCrLf &
                vbTab & vbTab & vbTab & "<h1 class=""site_title""><a href=""menu.aspx"">VIDA * PLENA Online</a></h1>" & vbCrLf &
                vbTab & vbTab & vbTab & "<h2 class=""section_title"">VIDA * PLENA</h2><div class=""btn_view_site""></div>          " & vbCrLf &
                "            <input type=""hidden"" id=""pacienteactivo"" value="""" />" & vbTab & vbTab & vbCrLf &
                "        </hgroup>" & vbCrLf &
                vbTab & "</header> " & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<section id=""secondary_bar"">" & vbCrLf &
                vbTab & vbTab & "<div class=""user"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<p>Usuario Conectado: ")
        End Function

        ''' <summary>
        ''' Label that shows the connected user. The script reads it by the client id idusuario and
        ''' sends its text as the user to the waiting-list, doctor and save services, so the ID must stay
        ''' as it is and the label must not move into a naming container.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlidusuario() As Label
            ' A new label is created for every request, because FrameworkInitialize rebuilds the
            ' whole control tree for each page instance.
            Dim userLabel As New Label()
            ' Stores the instance in the field declared by the base class, so server code there
            ' works on this same label.
            idusuario = userLabel
            ' The theme skin is applied before the properties below, so the explicit text and
            ' style set here win over the skin.
            userLabel.ApplyStyleSheetSkin(Me)
            ' Starts empty here, which means the script sends an empty user until server code sets
            ' the text.
            userLabel.Text = ""
            ' Set through IAttributeAccessor, the style string is written verbatim as the style
            ' attribute rather than merged into the control's Style object.
            CType(userLabel, IAttributeAccessor).SetAttribute("style", "text-transform:uppercase;color:#04B404;text-shadow: 1px 1px white; font-weight:bolder;")
            ' The ID is set before the label is returned and added to the form. The form is placed
            ' directly on the page, so the rendered id is exactly idusuario, which is what the
            ' script looks up with getElementById.
            userLabel.ID = "idusuario"
            Return userLabel
        End Function

        ''' <summary>
        ''' The function below builds the third child of the form. It holds the rest of the visible
        ''' page: the sidebar with the body map, the main panels, the waiting list, the patient
        ''' panel and the hidden modal sources.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As LiteralControl
            ' The string first closes the paragraph left open by the header literal. Every id
            ' below is part of the contract with the head script, which finds elements by id only.
            ' A renamed id makes its jQuery selection empty instead of raising an error, so the
            ' matching handler just stops working. All buttons are type button, so none of them
            ' submits the form; data leaves the page only through the web service calls.
            Return New LiteralControl("</p>" & vbCrLf &
                vbTab & vbTab & vbTab & "<!-- <a class=""logout_user"" href=""#"" title=""Logout"">Logout</a> -->" & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & "<div class=""breadcrumbs_container"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<article class=""breadcrumbs""><a href=""menu.aspx"">Regresar a menu</a> <div class=""breadcrumb_divider""></div> <a class=""current"">Consulta</a>" & vbCrLf &
                "            </article>" & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & "</section>" & vbCrLf &
                vbTab & vbCrLf &
                "    <!--BARRA LATERAL, DONDE SE MUESTRA EL CUERPO HUMANO-->    " & vbCrLf &
                vbTab & "<aside id=""sidebar"" class=""column"">" & vbCrLf &
                vbTab & vbTab & vbCrLf &
                "            <div id=""divsubpartes"" class=""sexy-tooltip"" style=""z-index: 70000; display:none; width: 200px;"">" & vbCrLf &
                "    " & vbCrLf &
                "    " & vbCrLf &
                "    <div class=""wiki"">" & vbCrLf &
                "        <div class=""tooltip-tl"" style=""width: 200px;"">" & vbCrLf &
                "            <div class=""tooltip-tr"">" & vbCrLf &
                "                <div class=""tooltip-t""></div>" & vbCrLf &
                "            </div>" & vbCrLf &
                "            " & vbCrLf &
                "        </div>" & vbCrLf &
                "        <div class=""tooltip-l"" style=""width: 200px;"">" & vbCrLf &
                "            <div class=""tooltip-r"">" & vbCrLf &
                "                <div class=""tooltip-m"" id=""detalledepartes"">" & vbCrLf &
                "                " & vbCrLf &
                "                    <p>Click para mostrar sintomas relacionados con el pecho.</p>" & vbCrLf &
                "                </div>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        </div>" & vbCrLf &
                "        <div class=""tooltip-bl"" style=""width: 200px;"">" & vbCrLf &
                "            <div class=""tooltip-br"">" & vbCrLf &
                "                <div class=""tooltip-b"">" & vbCrLf &
                "                    <div class=""tooltip-l-arrow""></div>" & vbCrLf &
                "                </div>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        </div>" & vbCrLf &
                "   </div>" & vbCrLf &
                "   </div>  " & vbCrLf &
                vbCrLf &
                "        <!--DIV QUE SE MOSTRARA CUANDO EL PACIENTE NO TENGA DEFINIDO SU GENERO, ESTO POR EL DISEÑO ANTERIOR DE BD-->" & vbCrLf &
                "        <div id=""divgenero"" style=""display:none; margin-left:50px;"" >" & vbCrLf &
                "            <h3>Seleccione un genero</h3>" & vbCrLf &
                "            <br />" & vbCrLf &
                "                <input type=""button"" id=""btnmasculino"" class=""youtube"" value=""Masculino"" />" & vbCrLf &
                "                <input type=""button"" id=""btnfemenino"" class=""youtube"" value=""Femenino"" />" & vbCrLf &
                "            </div>" & vbCrLf &
                "        " & vbCrLf &
                "    <!--FIN DEL DIV DEL CUERPO MASCULINO-->" & vbCrLf &
                vbTab & "<div id=""cuerpomasculino"" style=""display:none;"">" & vbCrLf &
                "    " & vbCrLf &
                "    <img src=""../images/cuerpo.png"" alt=""varios"" width=""238"" height=""546"" border=""0"" usemap=""#Map"" class=""map"" />" & vbCrLf &
                vbCrLf &
                "    <map name=""Map"" id=""Map"">" & vbCrLf &
                "        <!--CABEZA-->" & vbCrLf &
                "        <area shape=""poly"" id=""parte1"" class=""subparte"" coords=""126,1,113,2,104,9,101,15,101,34,104,55,117,71,128,73,142,61,148,39,149,19,139,4"" href=""#"" />" & vbCrLf &
                "        <!--CUELLO-->  " & vbCrLf &
                "        <area shape=""poly"" id=""parte2"" class=""subparte"" coords=""106,59,106,58,106,70,94,78,78,84,88,89,97,93,110,93,118,95,122,96,126,101,131,96,136,93,143,93,148,93,157,91,164,87,168,85,142,73,142,68,143,61,132,71,129,74,123,73,116,71,107,59"" href=""#"" />" & vbCrLf &
                "        <!--HOMBROS-->  " & vbCrLf &
                "        <area shape=""poly"" id=""hombr3"" class=""subparte"" coords=""47,116,47,133,43,147,42,166,39,180,35,192,32,216,29,236,27,250,34,252,42,254,44,245,53,227,59,216,63,203,69,160,75,166,82,159,91,151,80,137,73,121,70,113,73,106,96,94,89,90,77,84,66,87,59,92,52,98,49,107"" href=""#"" />" & vbCrLf &
                "        <area shape=""poly"" id=""hombo3"" class=""subparte"" coords=""198,250,204,249,208,248,205,238,204,223,204,200,204,188,199,172,198,152,195,135,195,127,197,118,196,107,192,98,189,92,183,87,176,85,167,85,175,100,178,106,175,119,173,132,169,140,165,147,157,150,168,155,172,158,173,197,176,211,183,224,187,238,190,247,197,251"" href=""#"" />" & vbCrLf &
                "        <!--Manos-->" & vbCrLf &
                "        <area shape=""poly"" id=""manoi3"" class=""subparte"" coords=""17,264,16,269,13,275,9,278,12,281,16,280,14,285,13,300,13,308,18,303,19,311,23,311,29,311,31,303,34,305,37,293,42,282,44,270,43,263,41,258,41,254,27,250,23,255,18,263"" href=""#"" />" & vbCrLf &
                "        <area shape=""poly"" id=""manod3"" class=""subparte"" coords=""215,276,219,278,226,279,227,274,219,270,219,264,208,248,201,250,195,249,190,247,190,257,189,263,189,275,190,281,193,291,197,301,200,302,203,309,206,309,212,306,217,302,216,279"" href=""#"" />" & vbCrLf &
                "        <!--TORAX-->" & vbCrLf &
                "        <area shape=""poly"" id=""torax4"" class=""subparte"" coords=""98,91,90,94,83,98,77,103,71,111,71,121,73,132,77,144,84,150,93,155,101,153,111,149,121,147,130,147,140,150,151,151,161,147,167,140,172,132,173,125,175,116,177,109,176,102,171,97,169,94,165,90,163,87,159,89,155,91,148,92,141,94,136,96,133,96,129,102,127,98,124,96,121,94,117,94,113,94,109,93,105,93,103,94,"" href=""#"" alt="""" title=""""   />" & vbCrLf &
                "        <!--ABDOMEN-->" & vbCrLf &
                "        <area shape=""poly"" id=""abdom5"" class=""subparte"" coords=""126,146,123,146,121,147,115,148,110,150,106,152,101,154,97,158,94,162,89,162,86,163,82,164,79,164,77,164,74,165,77,172,82,178,83,183,83,190,83,195,82,201,81,207,81,214,80,222,87,226,94,230,101,232,108,234,115,234,123,235,131,236,137,236,143,234,150,234,155,231,160,230,163,228,163,224,163,218,163,212,163,208,163,202,163,198,163,194,163,188,163,184,165,180,165,176,165,170,167,164,165,160,161,158,158,155,155,154,151,152,147,151,144,150,141,150,137,150,133,148,"" href=""#"" alt="""" title=""""   />" & vbCrLf &
                "        <!--GENITALES-->" & vbCrLf &
                "        <area shape=""poly"" id=""parte6"" class=""subparte"" coords=""92,233,99,244,104,256,109,266,114,276,117,283,121,283,129,275,136,265,143,257,148,248,155,241,160,235,165,228,165,220,151,227,144,229,133,229,120,229,107,228,98,225,90,223,79,220,86,229,93,234"" href=""#"" />" & vbCrLf &
                "        <!--CIATICO-->" & vbCrLf &
                "        <area shape=""poly"" id=""parte7"" class=""subparte"" coords=""82,403,80,417,80,430,80,442,82,449,87,461,91,476,96,495,114,488,115,481,117,474,114,466,115,447,115,432,111,411,111,401,115,374,107,378,106,367,106,355,94,362,91,376,83,367,78,355,82,378,83,393"" href=""#"" />" & vbCrLf &
                "        <area shape=""poly"" id=""piern7"" class=""subparte"" coords=""136,412,133,425,132,435,133,447,135,458,139,485,141,497,151,499,158,501,162,477,165,457,167,439,167,422,163,404,163,387,166,365,157,373,156,357,151,361,145,357,144,382,137,384,130,378,131,393,136,411"" href=""#"" />" & vbCrLf &
                "        <area shape=""poly"" id=""etrpi7"" class=""subparte"" coords=""78,354,83,367,91,377,93,363,100,359,106,353,106,367,107,378,115,374,115,359,115,342,118,321,119,305,119,290,112,271,104,255,97,240,88,231,80,221,76,233,73,249,69,266,69,286,69,304,74,335"" href=""#"" />" & vbCrLf &
                "        <area shape=""poly"" id=""etrpd7"" class=""subparte"" coords=""173,329,175,308,174,287,172,269,168,253,166,244,166,229,153,243,145,255,137,265,129,275,121,284,122,313,124,326,127,339,128,356,129,370,129,378,136,383,143,384,144,366,144,355,149,362,156,356,157,373,167,363,168,352"" href=""#"" />" & vbCrLf &
                "        <!--PIES-->" & vbCrLf &
                "        <area shape=""poly"" id=""pieiz8"" class=""subparte"" coords=""139,511,139,522,139,528,136,534,138,541,146,542,166,543,175,544,175,541,172,537,158,521,157,511,157,501,146,498,140,494"" href=""#"" />" & vbCrLf &
                "        <area shape=""poly"" id=""piede8"" class=""subparte"" coords=""97,529,90,537,91,543,106,544,111,544,119,540,118,521,117,508,114,500,114,489,95,496"" href=""#"" />" & vbCrLf &
                "    </map>" & vbCrLf &
                vbCrLf &
                "    </div>" & vbCrLf &
                vbCrLf &
                vbTab & "</aside><!-- end of sidebar -->" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<section id=""main"" class=""column"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & " " & vbCrLf &
                vbTab & vbTab & vbTab & "<!--PANEL DE SINTOMAS-->" & vbCrLf &
                vbTab & vbTab & vbTab & "    <article id=""articlesintomas"" class=""module width_quarter"">" & vbCrLf &
                "                <header><h3>SINTOMAS</h3></header>" & vbCrLf &
                "                    <p id=""sintomaactual"" class=""first-p""></p>      " & vbCrLf &
                "                    <select  id=""dropsintomasui"" title=""Seleccione sintomas"" multiple=""multiple"" name=""example-basic"" size=""1"" >" & vbCrLf &
                "                    </select>            " & vbCrLf &
                "                    <select id=""dropsintomas"" multiple=""multiple"" class=""select"" style=""display:none;""></select><br />" & vbCrLf &
                "                    <div style=""min-height:11px;""></div>" & vbCrLf &
                "                    " & vbCrLf &
                "                    <div class=""tab_container"" style=""" & vbCrLf &
                vbTab & vbTab & vbTab & "          height: 150px;" & vbCrLf &
                vbTab & vbTab & vbTab & "          overflow-x:hidden;" & vbCrLf &
                "                      overflow-y: scroll;"">" & vbCrLf &
                "                        " & vbCrLf &
                "                <table class=""tablesorter"" cellspacing=""0""> " & vbCrLf &
                vbTab & vbTab & vbTab & "        <thead> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "        <tr> " & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "        <th class=""header"">+</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        <th class=""header"" style=""display:none;"">CODIGO</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        <th class=""header"">SINTOMA</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "        <th class=""header"">ACCION</th> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "        </tr> " & vbCrLf &
                vbTab & vbTab & vbTab & "        </thead> " & vbCrLf &
                vbTab & vbTab & vbTab & "        <tbody id=""detallesintomasagregados""> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & " " & vbTab & vbTab & vbTab & vbTab & " " & vbCrLf &
                vbTab & vbTab & vbTab & "        </tbody> " & vbCrLf &
                vbTab & vbTab & vbTab & "    </table>" & vbCrLf &
                vbCrLf &
                "            </div>" & vbCrLf &
                "                    " & vbCrLf &
                "                      " & vbCrLf &
                "                   <!-- <footer>" & vbCrLf &
                "                    <div class=""submit_linkizquierda"">" & vbCrLf &
                "                        <input type=""button"" id=""btnversintomasagregados"" class=""youtube"" value=""Ver""/>" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    </footer>-->" & vbTab & vbTab & "    " & vbCrLf &
                "                </article>" & vbCrLf &
                vbTab & vbTab & vbTab & "<!--FIN PANEL DE SINTOMAS-->" & vbCrLf &
                vbCrLf &
                "            <!--PANEL DE TRATAMIENTOS -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<article class=""module width_quarter"">    " & vbCrLf &
                "                    <header><h3>INDICACIONES</h3></header>" & vbCrLf &
                "                    <p class=""first-p""></p>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "        &nbsp;" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "        <input type=""text"" id=""txtbusquedatratamiento"" style=""width:80%;"" class=""texto"" />" & vbTab & "    " & vbCrLf &
                "                        <select id=""droptratamiento"" multiple=""multiple"" style=""display:none;"" class=""select""></select>" & vbCrLf &
                "                        <br />" & vbCrLf &
                "                        <br />" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "                        <div class=""tab_container"" style=""" & vbCrLf &
                vbTab & vbTab & vbTab & "          height: 150px;" & vbCrLf &
                vbTab & vbTab & vbTab & "          overflow-x:hidden;" & vbCrLf &
                "                      overflow-y: scroll;"">" & vbCrLf &
                "                            <table class=""tablesorter"" cellspacing=""0""> " & vbCrLf &
                vbTab & vbTab & vbTab & "                    <thead> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "                    <tr> " & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "                    <th class=""header"">+</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "                    <th class=""header"">TRATAMIENTO</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "                    <th class=""header"">ACCION</th> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "                    </tr> " & vbCrLf &
                vbTab & vbTab & vbTab & "                    </thead> " & vbCrLf &
                vbTab & vbTab & vbTab & "                    <tbody id=""detalleindicacionesagregados""> " & vbTab & vbTab & vbTab & vbTab & " " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & " " & vbCrLf &
                vbTab & vbTab & vbTab & "                    </tbody> " & vbCrLf &
                vbTab & vbTab & vbTab & "                 </table>" & vbCrLf &
                "                        </div>" & vbCrLf &
                vbCrLf &
                "                        <!--<footer>" & vbCrLf &
                "                          <div class=""submit_linkizquierda"">" & vbCrLf &
                "                            <input type=""button"" id=""btnverindicacionesagregados"" class=""youtube"" value=""Ver""/>" & vbCrLf &
                "                          </div>" & vbCrLf &
                "                        </footer>-->" & vbCrLf &
                "                </article>" & vbCrLf &
                vbTab & vbTab & vbTab & "<!--FIN PANEL DE TRATAMIENTOS-->" & vbCrLf &
                vbCrLf &
                "            <!--PANEL DE MEDICINA-->" & vbCrLf &
                vbTab & vbTab & vbTab & "    <article class=""module width_quarter"">" & vbTab & vbTab & vbTab & vbTab & "    " & vbCrLf &
                "                    <header><h3>MEDICAMENTOS</h3></header>" & vbCrLf &
                "                    <p class=""first-p""></p>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "    &nbsp;" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "    <input type=""text"" id=""txtbusquedamedicamento"" style=""width:80%;"" class=""texto"" />" & vbTab & "                        " & vbCrLf &
                "                    <!--<select id=""dropmedicinaui"" title=""Seleccione Tratamientos"" multiple=""multiple"" style=""display:none; height:50%;"" name=""example-basic"" size=""8"" ></select>-->" & vbCrLf &
                "                    <select id=""dropmedicina"" multiple=""multiple"" class=""select"" style=""display:none;""></select>" & vbCrLf &
                vbTab & vbTab & vbTab & "        <br/>" & vbCrLf &
                "                    <br/>" & vbCrLf &
                vbCrLf &
                "                        <div class=""tab_container"" style=""" & vbCrLf &
                vbTab & vbTab & vbTab & "          height: 150px;" & vbCrLf &
                vbTab & vbTab & vbTab & "          overflow-x:hidden;" & vbCrLf &
                "                      overflow-y: scroll;"">                    " & vbCrLf &
                "                            <table class=""tablesorter"" cellspacing=""0""> " & vbCrLf &
                vbTab & vbTab & vbTab & "                    <thead> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "                    <tr> " & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "                    <th class=""header"">+</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "                    <th class=""header"">TRATAMIENTO</th> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "                    <th class=""header"">ACCION</th> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "                    </tr> " & vbCrLf &
                vbTab & vbTab & vbTab & "                    </thead> " & vbCrLf &
                vbTab & vbTab & vbTab & "                    <tbody id=""detallemedicamentosagregados""> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & " " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & " " & vbCrLf &
                vbTab & vbTab & vbTab & "                    </tbody> " & vbCrLf &
                vbTab & vbTab & vbTab & "               </table>" & vbCrLf &
                "                        </div>" & vbCrLf &
                vbCrLf &
                "                    <!--<footer>" & vbCrLf &
                "                    <div class=""submit_linkizquierda"">" & vbCrLf &
                "                        <input type=""button"" id=""btnvermedicamentosagregados"" class=""youtube"" value=""Ver""/>" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    </footer>-->" & vbCrLf &
                "                </article>" & vbCrLf &
                vbTab & vbTab & vbTab & "<!--FIN PANEL DE MEDICINA-->" & vbCrLf &
                "            " & vbCrLf &
                "            <!--PANEL DE OBSERVACIONES-->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<div style=""display:none;"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "    " & vbCrLf &
                "                    <p class=""first-p"">Escriba los aspectos detectados durante la consulta</p>                    " & vbCrLf &
                "                    <div style=""height:150px"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<fieldset style=""width:100%; float:left; margin-right: 3%;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>Observaciones</label>" & vbLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<textarea id=""txtobservaciones"" rows=""6"" cols=""1""  style=""width:92%;""></textarea>" & vbLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                "                    </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "    </div>" & vbCrLf &
                "            <!--FIN PANEL DE OBSERVACIONES-->" & vbCrLf &
                vbTab & vbTab & vbCrLf &
                vbTab & vbTab & "<!--End Accordion-->" & vbCrLf &
                vbCrLf &
                "        <!--FOOTER" & vbCrLf &
                vbTab & vbTab & "<footer>" & vbCrLf &
                vbTab & vbTab & vbTab & vbCrLf &
                "            <div class=""submit_linkizquierda"">" & vbCrLf &
                vbTab & vbTab & vbTab & "    " & vbTab & vbTab & "<input type=""button"" id=""btnguardar"" class=""youtube"" value=""Guardar""/>" & vbCrLf &
                "                        <input type=""button"" id=""btnactualizar"" class=""youtube"" value=""Actualizar"" style=""display:none;""/>" & vbCrLf &
                "                        <input type=""button"" id=""btneliminar"" class=""youtube"" value=""Eliminar"" style=""display:none;"" />" & vbCrLf &
                "                        <input type=""button"" id=""btncancelar"" class=""youtube"" value=""Cancelar"" style=""display:none;""/>" & vbCrLf &
                "                        " & vbCrLf &
                vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                "                " & vbCrLf &
                "            <div class=""submit_link"">" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & "</footer>-->" & vbCrLf &
                "        <!--FIN FOOTER-->" & vbCrLf &
                vbCrLf &
                "        <article class=""module width_quarter"" >" & vbCrLf &
                vbTab & vbTab & "<header><h3>PACIENTES EN ESPERA</h3></header>" & vbCrLf &
                vbCrLf &
                "        <div class=""message_list"">" & vbLf &
                vbCrLf &
                "                <table class=""tablesorter"" cellspacing=""0"">" & vbCrLf &
                "               <!-- <thead><tr><th>#</th><th>Paciente</th></tr></thead>-->" & vbCrLf &
                "                <tbody id=""divpacientes""></tbody>" & vbCrLf &
                "                </table>" & vbCrLf &
                vbCrLf &
                "        </div>" & vbCrLf &
                vbCrLf &
                "            <!--<p style=""padding:5px 5px 5px 15px;"">Listado de los pacientes que se encuentran esperando su turno.</p>" & vbCrLf &
                "            <div id=""divpacientes"" style=""padding:10px 10px 10px 10px; width:100%; height:100px;"">" & vbCrLf &
                "      " & vbCrLf &
                "            </div>-->" & vbCrLf &
                vbTab & vbTab & vbTab & "<footer>" & vbCrLf &
                "                <div class=""submit_linkizquierda"">" & vbCrLf &
                "                    <input type=""button"" id=""btnguardar"" class=""youtube"" value=""Guardar""/>" & vbCrLf &
                "                </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "</footer>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbTab & vbTab & "</article>" & vbCrLf &
                vbCrLf &
                "    <!--FIN izquierda del main principal -->" & vbCrLf &
                "    " & vbCrLf &
                "    <!--div datos del paciente que esta siendo atendido-->" & vbCrLf &
                "        <article class=""module width_3_quarter"">" & vbCrLf &
                vbTab & vbTab & "<header><h3>PACIENTE ACTUAL</h3></header>" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & vbTab & "<table class=""tablesorter"" cellspacing=""0""> " & vbCrLf &
                vbTab & vbTab & vbTab & "<tbody> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<tr> " & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "<td><strong>NOMBRE</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""nombre"" colspan=""5"" style=""color:green; font-weight:bolder;""></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td rowspan=""4"" colspan=""2"" align=""center"" valign=""middle""><img id=""foto"" src=""../privado/fotos/unknow.jpg"" style=""width:100px;"" alt=""Foto paciente"" /></td>     " & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</tr> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<tr> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td><strong>ESTADO CIVIL</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""estadocivil"" colspan=""2"" style=""color:green; font-weight:bolder;""></td>  " & vbCrLf &
                "                    <td><strong>TELEFONO</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""telefono"" colspan=""2"" style=""color:green; font-weight:bolder;""></td>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<tr> " & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & vbTab & "<td><strong>OPERACIONES</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""operaciones"" colspan=""2"" style=""color:green; font-weight:bolder;""></td> " & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                "                    <td><strong>RECOMENDADO POR</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""recomendado"" colspan=""4"" style=""color:green; font-weight:bolder;""></td> " & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</tr> " & vbCrLf &
                "   " & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf &
                "                    <td><strong>DIRECCION</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""direccion"" colspan=""5"" style=""color:green; font-weight:bolder;""></td> " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<tr> " & vbCrLf &
                "                    <td><strong>GENERO</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""genero"" align=""left"" style=""color:green; font-weight:bolder;""></td>   " & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                "                    <td><strong>EDAD</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""edad"" style=""color:green; font-weight:bolder;""></td> " & vbCrLf &
                "                    <td><strong>HIJOS</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""hijos"" style=""color:green; font-weight:bolder;""></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td><strong>ALERGIAS</strong></td> " & vbCrLf &
                "    " & vbTab & vbTab & vbTab & vbTab & "<td id=""alergias"" style=""color:green; font-weight:bolder;""></td>   " & vbTab & vbTab & vbTab & vbTab & " " & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</tr> " & vbCrLf &
                "                " & vbCrLf &
                vbTab & vbTab & vbTab & "</tbody> " & vbCrLf &
                vbTab & vbTab & vbTab & "</table>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbTab & "    <footer>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<div class=""submit_linkizquierda"">Pacientes <label id=""lblnumeropacientes""> 0</label></div>" & vbCrLf &
                "                <div class=""submit_link"">" & vbCrLf &
                "                    <input type=""button"" class=""youtube"" id=""btnultimareceta"" value=""Historial"" /> " & vbCrLf &
                "                    " & vbCrLf &
                "                 </div>" & vbCrLf &
                vbTab & vbTab & "</footer>" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & "</article>" & vbCrLf &
                "        <!--FIN div datos del paciente que esta siendo atendido-->" & vbCrLf &
                vbTab & vbTab & "<div class=""spacer""></div>" & vbCrLf &
                vbTab & "</section>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "    <article class=""module width_full"" id=""divagregarobservaciones"" style=""display:none;margin-left:0px; width:400px;"">" & vbCrLf &
                vbTab & vbTab & vbTab & "            <header><h3 style=""font-size:medium; font-weight:bolder; margin-left:10px;"" class=""tabs_involved"">OBSERVACIONES</h3></header>" & vbCrLf &
                vbTab & vbTab & vbTab & "            <div class=""tab_container"">" & vbCrLf &
                "                        <input type=""hidden"" id=""hobservaciones"" value=""""/>" & vbCrLf &
                "                        <label for=""txtobservacione"">INGRESE LA OBSERVACION</label><input type=""text"" id=""txtobservacion"" class=""texto"" />" & vbCrLf &
                "                        <br />" & vbCrLf &
                "                        <br />" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                        <footer>" & vbCrLf &
                "                        <div class=""submit_link"">" & vbCrLf &
                "                            <input type=""button"" class=""youtube"" id=""btnagregarobservacion"" value=""Agregar"" />                     " & vbCrLf &
                "                        </div>" & vbCrLf &
                "                        </footer>" & vbCrLf &
                "    </article>" & vbCrLf &
                vbCrLf &
                "    <article class=""module width_full"" id=""divindicacionesagregados"" style=""display:none;margin-left:0px; width:500px;"">" & vbCrLf &
                vbTab & vbTab & vbTab & "            <header><h3 style=""font-size:medium; font-weight:bolder; margin-left:10px;"" class=""tabs_involved"">INDICACIONES</h3></header>" & vbCrLf &
                vbTab & vbTab & vbTab & "            " & vbCrLf &
                "    </article>" & vbCrLf &
                vbCrLf &
                "    <article class=""module width_full"" id=""divmedicamentosagregados"" style=""display:none;margin-left:0px; width:500px;"">" & vbCrLf &
                vbTab & vbTab & vbTab & "            <header><h3 style=""font-size:medium; font-weight:bolder; margin-left:10px;"" class=""tabs_involved"">MEDICAMENTOS</h3></header>" & vbCrLf &
                vbCrLf &
                "    </article>" & vbCrLf &
                vbCrLf &
                "    <article class=""module width_full"" id=""divsintomasagregados"" style=""display:none; margin-left:0px; width:500px;"">" & vbCrLf &
                vbTab & vbTab & vbTab & "            <header><h3 style=""font-size:medium; font-weight:bolder; margin-left:10px;"" class=""tabs_involved"">SINTOMAS</h3></header>" & vbCrLf &
                vbTab & vbTab & vbTab & "            </article>" & vbCrLf &
                "    " & vbCrLf &
                "    <div id=""historial"" style=""display:none;"">" & vbCrLf &
                vbCrLf &
                "                <div class=""divprev"">" & vbCrLf &
                "                      <a href=""#siguiente"" class=""next"" title=""Siguiente""></a>" & vbCrLf &
                "                </div>" & vbCrLf &
                "                <div class=""sliderContainer"">" & vbLf &
                vbLf &
                vbLf &
                "                    <div id=""slider"">" & vbLf &
                "                        <div id=""slidesContainer"" class=""slidesContainer"">" & vbLf &
                "                            <div class=""slide"" style=""background:red;""></div>" & vbLf &
                "                            <div class=""slide"" style=""background:blue;""></div>" & vbLf &
                "                            <div class=""slide"" style=""background:yellow;""></div>" & vbLf &
                "                            <div class=""slide"" style=""background:orange;""></div>" & vbLf &
                "                        </div>" & vbLf &
                "                    </div>" & vbLf &
                "                </div>" & vbCrLf &
                vbCrLf &
                "                <div class=""divnext"">" & vbCrLf &
                "                <a href=""#anterior"" class=""prev"" title=""Anterior""></a>" & vbCrLf &
                "                </div>" & vbCrLf &
                vbCrLf &
                "    </div>" & vbCrLf &
                vbCrLf)
        End Function

        ''' <summary>
        ''' The function below builds the server form, the second child of the page. It wraps the
        ''' whole visible page, so every panel the script fills sits inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlformulario() As HtmlForm
            ' The server form holds three children in the order header literal, user label, rest
            ' of the page. The open paragraph in the first literal is closed only by the third.
            Dim form As New HtmlForm()
            ' Assigns the form field declared by the base class, so server code there can reach
            ' this form.
            formulario = form
            ' The rendered form element gets this id; no script in the head literal refers to it.
            form.ID = "formulario"
            ' AddParsedSubObject, called through the form's IParserAccessor interface, appends
            ' each child to the form's controls in call order, so the call order below is also the
            ' render order.
            Dim parser As IParserAccessor = form
            ' Must be added before the label so the caption precedes the user name.
            parser.AddParsedSubObject(__BuildControl__control3())
            ' The label goes between the two literals; moving it splits the paragraph it renders
            ' in.
            parser.AddParsedSubObject(__BuildControlidusuario())
            ' This literal comes last in the form. It closes the paragraph and carries the rest of
            ' the body markup, including every element the script looks up.
            parser.AddParsedSubObject(__BuildControl__control4())
            ' The caller adds the form as the page's second child, between the head literal and
            ' the closing literal.
            Return form
        End Function

        ''' <summary>
        ''' Closes the body and html tags opened in the head literal. It must be the last child
        ''' added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As LiteralControl
            ' The body and html closing tags are written after the form, so the form's closing tag
            ' comes before them.
            Return New LiteralControl(vbCrLf &
                "</body>" & vbCrLf &
                vbCrLf &
                "</html>" & vbCrLf)
        End Function

        ''' <summary>
        ''' Builds the page tree in the order head literal, form, closing literal. The head literal
        ''' opens body and this last literal closes it, so the form always renders inside the body.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As privado_pacienteconsulta_aspx)
            ' Runs before any control is built, so Culture and UICulture are already set while the
            ' tree is created.
            Me.InitializeCulture()
            ' The page itself is the container here. Its parser interface adds each child to the
            ' page's Controls in call order.
            Dim parser As IParserAccessor = __ctrl
            ' The head literal also holds the doctype, so nothing may be added before it without
            ' pushing the doctype out of first place.
            parser.AddParsedSubObject(__BuildControl__control2())
            ' The form goes second, inside the body opened by the head literal.
            parser.AddParsedSubObject(__BuildControlformulario())
            ' The closing literal goes last, so the body and html tags close after the form.
            parser.AddParsedSubObject(__BuildControl__control5())
        End Sub

        ''' <summary>
        ''' Builds the tree first, then registers the file dependencies and switches on request
        ''' validation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base setup runs before the tree is built, so the page is ready to accept child
            ' controls.
            MyBase.FrameworkInitialize()
            ' The page itself is passed as the root, so the three top-level children go straight
            ' into its Controls collection.
            __BuildControlTree(Me)
            ' Uses the shared list built in the constructor; every instance registers it.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Marks the form, query string and cookies for checking when they are first read. A
            ' value that looks like markup then throws HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns the same constant for every instance of this page type.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' The page framework uses this value when checking view state against the page type.
            ' Because it is a literal, it stays the same across requests and restarts as long as
            ' the class does not change.
            Return -1380375646
        End Function

        ''' <summary>
        ''' Passes the request to the base page lifecycle unchanged.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Page.ProcessRequest drives the whole lifecycle for this request. It calls
            ' FrameworkInitialize, where the tree above is built, then runs the init, load and
            ' render stages.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
