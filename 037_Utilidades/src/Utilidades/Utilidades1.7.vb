' Checks error-version numbers and a disk revision stored in the database against thresholds
' chosen by program type, and records a reason for each threshold that is exceeded.
' CheckEligibility picks the limits, runs up to four single-value queries through _dbConnection
' and calls GuardarMotivo for each excess. A last step uses the install date from
' obtenerF_Instalacion, so that once a grace period has passed, smaller excesses are also
' recorded.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Management
Imports System.Drawing
Imports System.Security.Cryptography

Namespace Utilidades
Partial Public Class Utilidades1

#Region "PROPIEDADES"

#End Region

#Region "METODOS"

#Region "ACTUALIZAR"

    ''' <summary>
    ''' The result starts as True and each later block runs only while it is still True. Every
    ''' exceeded limit calls GuardarMotivo with a label naming its source, so one call can store
    ''' several reasons.
    ''' </summary>
    Private Function CheckEligibility() As Boolean
        Dim max As Integer
        Dim actual As Integer
        Dim Version_Ok As Boolean
        Dim c_num As Long
        Dim b_num As Long
        Dim c_num1 As Long
        Dim b_num1 As Long
        Dim c_num2 As Long
        Dim b_num2 As Long
        Dim proc1 As Long

        Version_Ok = True


        ' The limits depend on the upper-cased program type. A type that matches no case leaves
        ' every limit at 0, so any positive number read later counts as exceeding it. b_num is the
        ' error-version limit, c_num the disk-revision limit and proc1 the grace period in days.
        Select Case UCase(tipo_programa)
            Case REP
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 3
            Case REP_RPA
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 3
            Case SRI, SRI_RPA
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 4
            Case ROLES, ROLES_RPA
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 3
            Case EXPERIENCIA
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 3
            Case LLAMADAS, GENERACION_RECIBOS
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 3
                b_num2 = 8
                proc1 = 2

            Case INACTIVOS
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 2

            Case ESTADISTICAS
                c_num = 2
                b_num = 8
                c_num1 = 2
                b_num1 = 8
                c_num2 = 2
                b_num2 = 8
                proc1 = 3
        End Select


        Dim tabla As DataTableReader
        ' MAX over the rows for this table name yields one row. Its value is kept in max for the
        ' grace-period check at the end, while the next two queries are only compared and then
        ' dropped.
        tabla = _dbConnection.ConsultaBD_DataTableReader("select MAX(Numero) as p  from TblVersionDeError where Tabla='REP_01_xxx'" & VbNullString)
        If tabla.Read Then
            max = tabla.Item("p")
            If max > b_num Then
                Version_Ok = True
                GuardarMotivo("REP_01_xxx")
            End If
        End If

        ' Each reader is closed before the variable is reused for the next query.
        tabla.Close()
        If Version_Ok = True Then
            tabla = _dbConnection.ConsultaBD_DataTableReader("select MAX(Numero) as p  from TblVersionDeError where Tabla='REP_02_xxx'" & VbNullString)
            If tabla.Read Then
                If tabla.Item("p") > b_num1 Then
                    Version_Ok = True
                    GuardarMotivo("REP_02_xxx")
                End If


            End If

            tabla.Close()
        End If

        If Version_Ok = True Then
            tabla = _dbConnection.ConsultaBD_DataTableReader("select MAX(Numero) as p  from TblVersionDeError where Tabla='REP_03_xxx'" & VbNullString)
            If tabla.Read Then
                If tabla.Item("p") > b_num2 Then
                    Version_Ok = True
                    GuardarMotivo("REP_03_xxx")
                End If


            End If

            tabla.Close()
        End If

        If Version_Ok = True Then
            ' The disk number and the formatted Procedure value are joined straight into the WHERE
            ' clause. Val turns the Revision text into a number, and actual stays 0 when no row
            ' comes back.
            tabla = _dbConnection.ConsultaBD_DataTableReader("select Revision as p from tblDisco where Num=" & disco_num & "" & FormatearValor(Procedure, "") & "")
            If tabla.Read Then
                actual = Val(tabla.Item("p"))
                If actual > c_num Then
                    Version_Ok = True
                    GuardarMotivo("disco")
                End If

            End If
            tabla.Close()
        End If

        If Version_Ok = True Then


            ' After proc1 days from installation, both limits drop by 3. Example for LLAMADAS:
            ' proc1 is 2, so a program installed three days ago is checked. A max of 6 exceeds 8 -
            ' 3 = 5, and since c_num - 3 is -1, any revision of 0 or more also exceeds its limit,
            ' which stores No_actualiza twice.
            If obtenerF_Instalacion.AddDays(proc1) < Date.Now() Then

                If max > b_num - 3 Then
                    Version_Ok = True
                    GuardarMotivo("No_actualiza")
                End If
                If actual > c_num - 3 Then
                    Version_Ok = True
                    GuardarMotivo("No_actualiza")
                End If
            End If

        End If

        Return Version_Ok
    End Function


#End Region


#End Region
End Class
End Namespace
