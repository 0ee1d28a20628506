' Maps the form's current code to a pattern string by looking both up in the shared StringTable.
' GetCodePattern upper-cases the `_code` field, compares it in order against a fixed list of table
' entries, and returns the table entry paired with the first one that matches. Several input codes
' share each result, and the forty cases lead to nine distinct result entries. A code with no
' matching entry is returned upper-cased rather than replaced, so callers always get a string
' derived from `_code`.
Imports BarcodeApp

Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads `_code` and returns either its mapped pattern or the upper-cased code itself; it
    ''' changes no form state, so repeated calls give the same result while `_code` and the table
    ''' are unchanged.
    ''' </summary>
    Friend Function GetCodePattern() As String
        Dim vSemestre As String
        ' The upper-cased code is both the value matched below and the fallback result, so
        ' comparison ignores the letter case of `_code` but not of the table entries.
        vSemestre = UCase(_code)
        ' Cases are tested top to bottom and each test reads its table entry only when reached, so
        ' a match stops further reads; if two entries held the same text, only the earlier case
        ' could ever win.
        Select Case vSemestre
            Case StringTable.ReadString(239)
                vSemestre = StringTable.ReadString(12760)
            Case StringTable.ReadString(232)
                vSemestre = StringTable.ReadString(12793)
            Case StringTable.ReadString(266)
                vSemestre = StringTable.ReadString(12840)
            Case StringTable.ReadString(293)
                vSemestre = StringTable.ReadString(12840)
            Case StringTable.ReadString(316)
                vSemestre = StringTable.ReadString(12793)
            Case StringTable.ReadString(341)
                vSemestre = StringTable.ReadString(12760)
            Case StringTable.ReadString(4436)
                vSemestre = StringTable.ReadString(12793)
            Case StringTable.ReadString(399)
                vSemestre = StringTable.ReadString(12840)
            Case StringTable.ReadString(422)
                vSemestre = StringTable.ReadString(12760)
            Case StringTable.ReadString(11030)
                vSemestre = StringTable.ReadString(12840)
            Case StringTable.ReadString(489)
                vSemestre = StringTable.ReadString(12793)
            Case StringTable.ReadString(462)
                vSemestre = StringTable.ReadString(12793)
            Case StringTable.ReadString(11053)
                vSemestre = StringTable.ReadString(12760)
            Case StringTable.ReadString(11078)
                vSemestre = StringTable.ReadString(12879)
            Case StringTable.ReadString(11109)
                vSemestre = StringTable.ReadString(12918)
            Case StringTable.ReadString(11140)
                vSemestre = StringTable.ReadString(12918)
            Case StringTable.ReadString(11167)
                vSemestre = StringTable.ReadString(12963)
            Case StringTable.ReadString(11196)
                vSemestre = StringTable.ReadString(12879)
            Case StringTable.ReadString(11225)
                vSemestre = StringTable.ReadString(12963)
            Case StringTable.ReadString(11260)
                vSemestre = StringTable.ReadString(12918)
            Case StringTable.ReadString(11287)
                vSemestre = StringTable.ReadString(12879)
            Case StringTable.ReadString(11312)
                vSemestre = StringTable.ReadString(12918)
            Case StringTable.ReadString(11339)
                vSemestre = StringTable.ReadString(12963)
            Case StringTable.ReadString(11370)
                vSemestre = StringTable.ReadString(12963)
            Case StringTable.ReadString(11401)
                vSemestre = StringTable.ReadString(12879)
            Case StringTable.ReadString(11430)
                vSemestre = StringTable.ReadString(12918)
            Case StringTable.ReadString(11447)
                vSemestre = StringTable.ReadString(12963)
            ' From here on the cases switch to three further result entries, 13016, 13065 and
            ' 13122, which none of the earlier cases use.
            Case StringTable.ReadString(4486)
                vSemestre = StringTable.ReadString(13016)
            Case StringTable.ReadString(12673)
                vSemestre = StringTable.ReadString(13016)
            Case StringTable.ReadString(4553)
                vSemestre = StringTable.ReadString(13016)
            Case StringTable.ReadString(12690)
                vSemestre = StringTable.ReadString(13016)
            Case StringTable.ReadString(12707)
                vSemestre = StringTable.ReadString(13065)
            Case StringTable.ReadString(4507)
                vSemestre = StringTable.ReadString(13065)
            Case StringTable.ReadString(4560)
                vSemestre = StringTable.ReadString(13122)
            Case StringTable.ReadString(4532)
                vSemestre = StringTable.ReadString(13122)
            Case StringTable.ReadString(4467)
                vSemestre = StringTable.ReadString(13065)
            Case StringTable.ReadString(12728)
                vSemestre = StringTable.ReadString(13122)
            Case StringTable.ReadString(4598)
                vSemestre = StringTable.ReadString(13016)
            Case StringTable.ReadString(4579)
                vSemestre = StringTable.ReadString(13122)
            Case StringTable.ReadString(12743)
                vSemestre = StringTable.ReadString(13065)
        End Select
        ' With no Case Else, an unmatched code falls through unchanged, so callers cannot tell a
        ' recognised code from an unknown one by the return type alone.
        Return vSemestre
    End Function
End Class
