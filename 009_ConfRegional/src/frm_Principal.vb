' Declares the instance state of the frm_Principal form within a partial class. It has private
' fields for a dirty flag, a language string, database connections, invoice numbering values,
' exchange rates and helper objects, followed by designer-style control fields. Every field starts
' at its type default (False, Nothing or 0) until other code of the class assigns it. Friend
' WithEvents fields let methods bind to control events through Handles clauses.
Imports System.Data.OleDb
Imports Utilidades
Imports PanelTactil.PanelTactil


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    ''' <summary>
    ''' A class-level Dim declares a Private field, so this and every other Dim field here are
    ''' reachable only from inside frm_Principal.
    ''' </summary>
    Dim _isDirty As Boolean

    Dim _currentLanguage As String

    Dim _connection As ConexionBD

    ''' <summary>
    ''' Being a Long, the starting value can reach 9,223,372,036,854,775,807 instead of Integer's
    ''' 2,147,483,647.
    ''' </summary>
    Dim _invoiceStart As Long
    Dim _decimalSymbol As String
    Dim _invoiceNumbering As FormState

    ''' <summary>
    ''' Because of WithEvents, handlers bound with Handles follow this field, so assigning a new
    ''' ObjetoPanel moves them to the new instance.
    ''' </summary>
    Friend WithEvents objpanel_Bandera As PanelTactil.ObjetoPanel

    ''' <summary>
    ''' This fully qualified type and the imported short name on the next line are the same
    ''' OleDbConnection class, and both fields stay Nothing until assigned.
    ''' </summary>
    Dim _accessConnection As System.Data.OleDb.OleDbConnection
    Dim _reportsConnection As OleDbConnection

    Dim _resizer As Redimensionar

    Dim _colorizer As Colorear

    Dim _diskName As String

    Dim _currentFlagPath As String

    ''' <summary>
    ''' Both rates default to 0.0, so dividing by one before it is set yields Infinity or NaN
    ''' instead of raising an exception.
    ''' </summary>
    Dim _exchangeRateDollar As Double
    Dim _exchangeRateEuro As Double

    Dim _otherCurrencyCode As String
    Dim _connectionKey As String

    Dim _databaseName As String

    Dim _languages As Idiomas

    ''' <summary>
    ''' Unlike its neighbours, nReg has no underscore prefix, but as a Dim field it is still private
    ''' and starts at 0.
    ''' </summary>
    Dim nReg As Long

#End Region

#Region "Declaraciones"

    ''' <summary>
    ''' _components stays Nothing until assigned, so code that disposes it has to check for Nothing
    ''' first.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer


    ''' <summary>
    ''' VB identifiers ignore case, so Panel23 and panel23 would name the same field, and a new
    ''' control must not reuse a number already taken in either casing.
    ''' </summary>
    Friend WithEvents panel4 As System.Windows.Forms.Panel
    Friend WithEvents panel5 As System.Windows.Forms.Panel
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents panel24 As System.Windows.Forms.Panel
    Friend WithEvents panel27 As System.Windows.Forms.Panel
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents panel26 As System.Windows.Forms.Panel
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents panel25 As System.Windows.Forms.Panel
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents panel20 As System.Windows.Forms.Panel
    Friend WithEvents panel21 As System.Windows.Forms.Panel
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents panel16 As System.Windows.Forms.Panel
    Friend WithEvents panel17 As System.Windows.Forms.Panel
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents panel18 As System.Windows.Forms.Panel
    Friend WithEvents panel19 As System.Windows.Forms.Panel
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents panel12 As System.Windows.Forms.Panel
    Friend WithEvents panel13 As System.Windows.Forms.Panel
    Friend WithEvents opt24H As System.Windows.Forms.RadioButton
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents panel14 As System.Windows.Forms.Panel
    Friend WithEvents panel15 As System.Windows.Forms.Panel
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents panel10 As System.Windows.Forms.Panel
    Friend WithEvents panel11 As System.Windows.Forms.Panel
    Friend WithEvents optNoQuitar_Punit As System.Windows.Forms.RadioButton
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents panel8 As System.Windows.Forms.Panel
    Friend WithEvents panel9 As System.Windows.Forms.Panel
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents panel6 As System.Windows.Forms.Panel
    Friend WithEvents panel7 As System.Windows.Forms.Panel
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFormatoNumFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkActivarFormatFactura As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents frBoleta As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents txtBoletaInicial As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents cmdParametrosRepDom As System.Windows.Forms.Button
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    ''' <summary>
    ''' The seven LocucionVozMini fields, numbered 1 to 7, are separate instances, and each one
    ''' needs its own creation.
    ''' </summary>
    Friend WithEvents LocucionVozMini1 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini2 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini3 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini4 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini5 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini6 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini7 As LocucionVoz.LocucionVozMini
    ''' <summary>
    ''' AssemblyNameLabel is declared WithEvents like the other controls, even though it is a plain
    ''' Label.
    ''' </summary>
    Friend WithEvents AssemblyNameLabel As System.Windows.Forms.Label


#End Region
End Class
