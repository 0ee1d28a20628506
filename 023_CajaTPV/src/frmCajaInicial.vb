' Records today's opening cash amount for the current company in the CajaInicial table, entered by
' the employee passed to the constructor. The constructor creates the colourer, builds and
' positions the form through lanzarPrincipal, translates it, and shows the employee's name.
' Accepting a non-empty amount calls GuardarCajaInicial, which updates today's row if one exists
' and otherwise inserts it, then closes the form. Keystrokes in the amount box go through a
' numeric filter.
Imports System.Data.OleDb
Imports System.Reflection
Public Class frmCajaInicial
    Dim c As Utilidades.Colorear
    Dim formatofecha As String = "dd/MM/yyyy"
    Dim soloUnaCaja As Boolean = False
    Dim id_empleado As Long
    Dim nom_empleado As String
    Public Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal empleado As Object)

        ' c must exist before lanzarPrincipal runs, because lanzarPrincipal colours the form with
        ' it; it is keyed by the assembly name plus this form's type name.
        c = New Utilidades.Colorear(enlacebasepos, enlacebase, ConSettingsPos, Assembly.GetExecutingAssembly().GetName.Name & "." & Me.GetType.ToString)
        Me.lanzarPrincipal(tamaño, posicion)
        TraducirForm()

        Dim em As Caja_TPV.empleado = CType(empleado, Caja_TPV.empleado)

        id_empleado = CLng(em.id_emp)
        ' Substring(2, 3) takes characters 2 to 4 of the category, so "ABCDEFG" shows "CDE"; a
        ' category shorter than five characters throws here.
        lblNomEmpleado.Text = em.nombre & " (" & em.Categoria.Substring(2, 3) & ")"


        ' With the ACE or Jet OLE DB providers, the date inside the #...# query literals uses
        ' formatofechaBD instead of dd/MM/yyyy.
        If LCase(enlacebasepos.ConnectionString).Contains("microsoft.ace.oledb.12.0") Or LCase(enlacebasepos.ConnectionString).Contains("microsoft.jet.oledb.4.0") Then
            soloUnaCaja = True
            formatofecha = formatofechaBD
        End If
    End Sub

    Private Sub TraducirForm()
        If Idioma <> "Español" Then
            Traductor = New Utilidades.Idiomas
            Traductor.TraducirFormulario(enlacebasepos, Me)
        End If
    End Sub

    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)
        InitializeComponent()
        c.ColorearFormulario(Me)
        ConSettings.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, False)

        Top = posicion.Y
        Left = posicion.X
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub
   
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only emptiness is checked here; the numeric content relies on the KeyPress filter.
        If txtImporte.Text.Length > 0 Then
            GuardarCajaInicial()
            Me.Close()
        Else
            MsgBox("Debe introducir un importe a la caja inicial.", MsgBoxStyle.Exclamation, "Importe vacío")
            txtImporte.Focus()
        End If
    End Sub
    

    Public Sub GuardarCajaInicial()
        Dim dt As DataTableReader = enlacebaseposicion.ConsultaBD_DataTableReader("SELECT * FROM CajaInicial WHERE " _
                                & "fecha = #" & Format(Date.Now, formatofecha) & "#" _
                                & " AND cod_empresa = " & Cod_Empresa & " ")
        If dt.Read Then
            ' Each assignment is written as "field ='FC:value', " with a trailing comma and
            ' separator, which is the string format Update_BD_Local and Insert_BD_Local receive.
            Dim str_hora As String = "cierre_caja ='FC:" & Date.Now.ToShortTimeString & "', "
            str_hora = str_hora & "id_empleado ='FC:" & id_empleado & "', "
            str_hora = str_hora & "caja_inicial ='FC:" & txtImporte.Text & "', "
            enlacebaseposicion.Update_BD_Local("CajaInicial", str_hora, NombreTerminal, FacturarConVariosPrecios _
                                               , "fecha = #" & Format(Date.Now, formatofecha) & "#" _
                                               & " AND cod_empresa = " & Cod_Empresa & " ", False, "", "", "", 0)
        Else
            ' The inserted date uses the culture's short date, not formatofecha, which is the
            ' format the lookup above matches against.
            Dim str As String = "fecha ='FC:" & Date.Now.ToShortDateString & "', "
            str = str & "cierre_caja ='FC:" & Date.Now.ToShortTimeString & "', "
            str = str & "id_empleado ='FC:" & id_empleado & "', "
            str = str & "caja_inicial ='FC:" & txtImporte.Text & "', "
            str = str & "cod_empresa ='FC:" & Cod_Empresa & "', "
            enlacebaseposicion.Insert_BD_Local("CajaInicial", str, NombreTerminal, FacturarConVariosPrecios, "")
        End If
        dt.Close()
    End Sub

    Private Sub txtImporte_GotFocus(sender As Object, e As EventArgs) Handles txtImporte.GotFocus
        ' Selecting all text lets the next keystroke replace the previous amount.
        txtImporte.BackColor = c.ObtenerColor_Foco
        txtImporte.SelectAll()
    End Sub

   
    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtImporte.KeyPress
        Dim cf As Utilidades.Comprobaciones = New Utilidades.Comprobaciones
        ' The key is replaced with whatever textoNumerico returns for it, given the box and
        ' DecimalesCantidades.
        e.KeyChar = cf.textoNumerico(e.KeyChar, txtImporte, DecimalesCantidades)

    End Sub
End Class
