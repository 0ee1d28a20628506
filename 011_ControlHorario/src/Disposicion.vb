''' <summary>Placing of the windows' declared controls by their InitializeComponent (plain layout).</summary>
Friend Module Disposicion
    ''' <summary>Sizes and places a control in its container, with its text when one is given.</summary>
    Friend Sub Poner(padre As Control, hijo As Control, x As Integer, y As Integer, ancho As Integer, alto As Integer, Optional texto As String = Nothing)
        hijo.SetBounds(x, y, ancho, alto)
        If texto IsNot Nothing Then hijo.Text = texto
        padre.Controls.Add(hijo)
    End Sub

    ''' <summary>The header all the windows share: icon button, title, flag, zoom buttons and their hints, language list.</summary>
    Friend Sub Cabecera(form As Form, cabecera As Panel, titulo As Label, texto As String, icono As Button, bandera As PictureBox, zooms() As Button, avisos() As Label, marcoIdiomas As Panel, idiomas As ListBox)
        cabecera.Dock = DockStyle.Top : cabecera.Height = 60
        Poner(cabecera, icono, 5, 5, 50, 50)
        Poner(cabecera, titulo, 65, 15, 520, 30, texto)
        titulo.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        For i As Integer = 0 To zooms.Length - 1
            Poner(cabecera, zooms(i), 600 + i * 45, 10, 40, 40, CStr(i + 1))
        Next
        If bandera IsNot Nothing Then Poner(cabecera, bandera, 790, 10, 60, 40)
        For i As Integer = 0 To avisos.Length - 1
            Poner(cabecera, avisos(i), 600, 50, 250, 10, "")
            avisos(i).Visible = False
        Next
        If marcoIdiomas IsNot Nothing Then
            Poner(cabecera, marcoIdiomas, 860, 5, 130, 50)
            Poner(marcoIdiomas, idiomas, 0, 0, 130, 50)
            marcoIdiomas.Visible = False
        End If
    End Sub

    ''' <summary>The window's frame: buttons at the bottom, the body filling the rest, the header on top.</summary>
    Friend Sub Pie(form As Form, nombre As String, ancho As Integer, alto As Integer, cuerpo As Panel, botones As Panel, cabecera As Panel)
        botones.Dock = DockStyle.Bottom : botones.Height = 60
        cuerpo.Dock = DockStyle.Fill
        form.AutoScaleMode = AutoScaleMode.Font
        form.ClientSize = New Size(ancho, alto)
        form.Controls.AddRange(New Control() {cuerpo, botones, cabecera})
        form.Name = nombre
        form.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>What an on-screen key does to the box in use; True for the key that hides the keyboard.</summary>
    Friend Function Escribir(caja As TextBox, tecla As Object) As Boolean
        Dim texto As String = DirectCast(tecla, Button).Text
        Select Case texto
            Case "Borrar" : If caja.Text.Length > 0 Then caja.Text = caja.Text.Substring(0, caja.Text.Length - 1)
            Case "Limpiar", "C" : caja.Text = ""
            Case "Espacio" : caja.Text &= " "
            Case "Ocultar" : Return True
            Case Else : caja.Text &= texto
        End Select
        Return False
    End Function

    ''' <summary>An on-screen keyboard: the keys in rows of the given length, each with its text.</summary>
    Friend Sub Teclado(panel As Panel, teclas() As Button, textos As String, porFila As Integer)
        For i As Integer = 0 To teclas.Length - 1
            Poner(panel, teclas(i), 5 + (i Mod porFila) * 62, 5 + (i \ porFila) * 50, 58, 46, textos.Split("|"c)(i))
            teclas(i).TabStop = False
        Next
    End Sub

    ''' <summary>One touch-panel button a working employee (Status 1), carrying his record; alPulsar handles its click.</summary>
    Friend Function ListaEmpleados(alPulsar As PanelTactil.ObjetoPanel.ClickBotonEventHandler) As List(Of Object)
        Dim lista As New List(Of Object)
        Dim dt As DataTable = SessionData.BD.ConsultaBD_DataTable("SELECT Codigo, Nombre, apellidos, Clave FROM EMPLEADOS WHERE Status = 1 ORDER BY Nombre, apellidos")
        For Each fila As DataRow In dt.Rows
            Dim boton As New PanelTactil.ObjetoPanel With {.TextoLabel = fila("Nombre").ToString & " " & fila("apellidos").ToString,
                .AlineacionTextoLabel = ContentAlignment.MiddleCenter,
                .Valor = New Empleado(fila("Codigo").ToString, fila("Nombre").ToString, fila("apellidos").ToString, "", "", "", fila("Clave").ToString)}
            AddHandler boton.ClickBoton, alPulsar
            lista.Add(boton)
        Next
        Return lista
    End Function
End Module
