' Checks the input and output paths, creates a late-bound COM object from a ProgID held in the
' string table, and calls one method on it by reflection. The call gets five arguments: input
' path, output path, an options text, a numeric format code and a section text. CreateComObject
' also hands back the Type that InvokeComMethod needs, so both must share the same tipo. The COM
' reference is released in Finally whether or not the call throws.
Imports CierreBD
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.DocumentConversion
Friend Module DocumentConverter
    Friend Sub ConvertDocument(rutaEntrada As String _
                               , seccion As String _
                               , rutaSalida As String _
                               , criterio As String _
                               , formatoFichero As ExportFlags _
                               , forzarSobreescritura As Boolean)
        ' The three checks below throw before any COM object exists, so a failed check leaves
        ' nothing to release.
        If String.IsNullOrWhiteSpace(rutaEntrada) Then Throw New ArgumentException(DatabaseStrings.GetString(38))
        If Not File.Exists(rutaEntrada) Then Throw New FileNotFoundException(DatabaseStrings.GetString(163))
        If String.IsNullOrWhiteSpace(rutaSalida) Then Throw New ArgumentException(DatabaseStrings.GetString(264))
        ' This check is skipped when forzarSobreescritura is set. That flag also adds text
        ' to the options slot.
        If Not forzarSobreescritura AndAlso File.Exists(rutaSalida) Then Throw New ArgumentException(DatabaseStrings.GetString(365))

        Dim appXls As Object = Nothing
        Try
            Dim tiApp As Type = Nothing
            ' CreateComObject returns Nothing when the ProgID is not registered, and that case is
            ' turned into a COMException here.
            appXls = CreateComObject(DatabaseStrings.GetString(527), tiApp)
            If appXls Is Nothing Then Throw New COMException(DatabaseStrings.GetString(560))

            ' Slots 2 to 4 start as Missing.Value, so any option left unset uses the COM method's
            ' default.
            Dim argumentos As Object() = New Object() {rutaEntrada, rutaSalida, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value}

            Dim sOpciones As String = Nothing
            If forzarSobreescritura Then sOpciones = DatabaseStrings.GetString(724)
            ' A criterion takes priority over a section. With only a section, the options text
            ' gets just the separator and no criterion text.
            Dim bSoloSeccion As Boolean = Not String.IsNullOrWhiteSpace(seccion) AndAlso String.IsNullOrWhiteSpace(criterio)
            Dim bHayCriterio As Boolean = Not String.IsNullOrWhiteSpace(criterio)
            If bHayCriterio Then
                sOpciones = sOpciones & DatabaseStrings.GetString(789) & criterio
            ElseIf bSoloSeccion Then
                sOpciones &= DatabaseStrings.GetString(789)
            End If
            ' With no overwrite flag, criterion or section, sOpciones stays Nothing and slot 2
            ' keeps Missing.Value.
            If sOpciones IsNot Nothing Then argumentos(2) = sOpciones

            ' Nonzero values below 128 are shifted before sending. For example, Option8 (8)
            ' becomes 10 with a criterion and 12 without; Option1 Or Option32 (33) becomes 35 or
            ' 37. Values of 128 and above pass unchanged.
            Dim bFormatoBasico As Boolean = formatoFichero < ExportFlags.Option128 AndAlso formatoFichero <> ExportFlags.None
            If bFormatoBasico Then
                If bHayCriterio Then
                    argumentos(3) = CInt(formatoFichero) + 2
                Else
                    argumentos(3) = CInt(formatoFichero) + 4
                End If
            ElseIf formatoFichero <> ExportFlags.None Then
                argumentos(3) = formatoFichero
            End If

            ' The section text goes in slot 4 even when a criterion is also set.
            If Not String.IsNullOrWhiteSpace(seccion) Then argumentos(4) = DatabaseStrings.GetString(789) & seccion

#Disable Warning IDE0059 ' Asignación innecesaria de un valor
            ' The method name is matched case-insensitively, and its return value is not used.
            Dim vResult As Object = InvokeComMethod(appXls, tiApp, DatabaseStrings.GetString(800), argumentos)
#Enable Warning IDE0059 ' Asignación innecesaria de un valor
        Finally
            If Not appXls Is Nothing Then
                Marshal.FinalReleaseComObject(appXls)
                appXls = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' When the ProgID is unknown, both tipo and the returned object are Nothing.
    ''' </summary>
    Private Function CreateComObject(progId As String, ByRef tipo As Type) As Object
        tipo = Type.GetTypeFromProgID(progId)
        Dim objeto As Object = Nothing
        If tipo IsNot Nothing Then objeto = Activator.CreateInstance(tipo)
        Return objeto
    End Function

    ''' <summary>
    ''' This returns Nothing without calling anything if either the object or its type is missing.
    ''' </summary>
    Private Function InvokeComMethod(objeto As Object, tipo As Type, nombreMetodo As String, argumentos As Object()) As Object
        Dim resultado As Object = Nothing
        If objeto IsNot Nothing AndAlso tipo IsNot Nothing Then
            resultado = tipo.InvokeMember(nombreMetodo, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.InvokeMethod, Nothing, objeto, argumentos)
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Option128 is the threshold that ConvertDocument uses to tell basic formats from ones passed
    ''' through unchanged.
    ''' </summary>
    <CLSCompliant(True)>
    <Flags>
    Public Enum ExportFlags As Integer
        None = 0
        Option1 = 1
        Option8 = 8
        Option16 = 16
        Option32 = 32
        Option64 = 64
        Option128 = 128
        Option256 = 256
    End Enum

End Module
End Namespace
