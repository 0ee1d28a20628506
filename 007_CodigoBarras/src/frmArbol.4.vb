' Converts the form's _code field into a canonical code string through a fixed translation table.
' NormalizeCode upper-cases the stored value and compares it with a series of entries fetched by
' index from BarcodeApp.StringTable. On a match, the result becomes a paired entry from the same
' table. Nothing here changes _code, so the field must be set before the call, and each call
' recomputes the result.
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports LocucionVoz
Imports BotonAyuda

Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the mapped entry for a recognised code. When no case matches, the result stays as
    ''' the upper-cased _code, so unrecognised input passes through with only its letter case
    ''' changed.
    ''' </summary>
    Friend Function NormalizeCode() As String
        ' The function's own name serves as the result variable, so this upper-cased copy is both
        ' the value tested below and the fallback return value.
        NormalizeCode = UCase(_code)
        ' Select Case tests the cases from top to bottom and stops at the first equal one, reading
        ' each key from the string table as it goes. If two indices held the same text, only the
        ' earlier mapping would ever apply.
        Select Case NormalizeCode
            ' Each Case pairs one key index with the result index on the line below it, so
            ' changing what a code maps to means editing that result index, not the key.
            Case BarcodeApp.StringTable.ReadString(239)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11474)
            Case BarcodeApp.StringTable.ReadString(232)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11537)
            Case BarcodeApp.StringTable.ReadString(266)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11574)
            Case BarcodeApp.StringTable.ReadString(293)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11615)
            Case BarcodeApp.StringTable.ReadString(316)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11686)
            Case BarcodeApp.StringTable.ReadString(341)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11727)
            Case BarcodeApp.StringTable.ReadString(4436)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11786)
            Case BarcodeApp.StringTable.ReadString(399)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11827)
            Case BarcodeApp.StringTable.ReadString(422)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11888)
            Case BarcodeApp.StringTable.ReadString(11030)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11925)
            Case BarcodeApp.StringTable.ReadString(489)
                NormalizeCode = BarcodeApp.StringTable.ReadString(11982)
            Case BarcodeApp.StringTable.ReadString(462)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12025)
            Case BarcodeApp.StringTable.ReadString(11053)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12068)
            Case BarcodeApp.StringTable.ReadString(11078)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12129)
            Case BarcodeApp.StringTable.ReadString(11109)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12184)
            Case BarcodeApp.StringTable.ReadString(11140)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12217)
            Case BarcodeApp.StringTable.ReadString(11167)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12268)
            Case BarcodeApp.StringTable.ReadString(11196)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12301)
            Case BarcodeApp.StringTable.ReadString(11225)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12352)
            Case BarcodeApp.StringTable.ReadString(11260)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12385)
            Case BarcodeApp.StringTable.ReadString(11287)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12438)
            Case BarcodeApp.StringTable.ReadString(11312)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12467)
            Case BarcodeApp.StringTable.ReadString(11339)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12524)
            Case BarcodeApp.StringTable.ReadString(11370)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12559)
            Case BarcodeApp.StringTable.ReadString(11401)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12594)
            Case BarcodeApp.StringTable.ReadString(11430)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12625)
            ' This is the last pair. Adding another recognised code means adding a further Case,
            ' with its key and result indices, before End Select.
            Case BarcodeApp.StringTable.ReadString(11447)
                NormalizeCode = BarcodeApp.StringTable.ReadString(12644)
        End Select
    End Function

End Class
