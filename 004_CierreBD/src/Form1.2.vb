' Works out which database file sits in the application's startup folder and records its file name
' and password in the form's _databaseFileName and _databasePassword fields. ObtenerNombreBD
' probes a fixed sequence of 51 candidate paths, each built from Application.StartupPath plus a
' string from DatabaseStrings.GetString, and stops at the first one that exists. Every candidate
' pairs a probe index with a separate file-name index and one of three password indexes. The
' method returns nothing, so code that opens the database afterwards relies on these two fields
' having been set by this call.
Imports System.IO
Imports DocumentConversion

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Is a single If/ElseIf chain, so at most one branch runs and the earliest existing file wins.
    ''' For example, if the files probed at indexes 1226 and 3771 both exist, the branch for 1226 is
    ''' taken, giving the name at 1257 and the password at 1187, and the later match is never
    ''' checked. Moving a branch therefore changes which database is picked whenever more than one
    ''' candidate is present. If no candidate exists, neither field is assigned and both keep
    ''' whatever values they held before the call.
    ''' </summary>
    Public Sub ObtenerNombreBD()

        ' The path is built by plain string joining with no separator added, so each fetched
        ' string has to supply its own leading separator. File.Exists returns False, without
        ' throwing, for a missing file, a bad path or a path the process cannot read. Any of these
        ' simply moves on to the next ElseIf.
        If File.Exists(Application.StartupPath + DatabaseStrings.GetString(1131)) Then
            ' The stored name comes from a different index (1166) than the probed path (1131). The
            ' value written to _databaseFileName is therefore whatever that index yields, not the
            ' tested path. When a candidate is added or changed, both indexes must be edited
            ' together.
            _databaseFileName = DatabaseStrings.GetString(1166)
            ' The password is set in the same branch as the name, so the two fields always come
            ' from the same matched candidate.
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1226)) Then
            ' Index 1257 supplies the name for the file probed at 1226. The probe and name indexes
            ' grow with each branch, while the password index stays fixed across a group.
            _databaseFileName = DatabaseStrings.GetString(1257)
            ' The first 36 candidates, from the probe at 1131 through the probe at 3270, all share
            ' the password at index 1187.
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1274)) Then
            _databaseFileName = DatabaseStrings.GetString(1313)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1338)) Then
            _databaseFileName = DatabaseStrings.GetString(1369)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1386)) Then
            _databaseFileName = DatabaseStrings.GetString(1417)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1434)) Then
            _databaseFileName = DatabaseStrings.GetString(1455)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1462)) Then
            _databaseFileName = DatabaseStrings.GetString(1497)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1518)) Then
            _databaseFileName = DatabaseStrings.GetString(1553)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1574)) Then
            _databaseFileName = DatabaseStrings.GetString(1607)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1626)) Then
            _databaseFileName = DatabaseStrings.GetString(1655)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1670)) Then
            _databaseFileName = DatabaseStrings.GetString(1703)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1722)) Then
            _databaseFileName = DatabaseStrings.GetString(1753)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1770)) Then
            _databaseFileName = DatabaseStrings.GetString(1803)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1822)) Then
            _databaseFileName = DatabaseStrings.GetString(1861)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1886)) Then
            ' Index 1907 is the name paired with the probe at 1886. As with every pair here, the
            ' name index differs from the probe index, so the two must not be confused when
            ' editing.
            _databaseFileName = DatabaseStrings.GetString(1907)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1914)) Then
            _databaseFileName = DatabaseStrings.GetString(1955)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(1982)) Then
            _databaseFileName = DatabaseStrings.GetString(2021)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2046)) Then
            _databaseFileName = DatabaseStrings.GetString(2081)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2102)) Then
            _databaseFileName = DatabaseStrings.GetString(2143)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2170)) Then
            _databaseFileName = DatabaseStrings.GetString(2207)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2230)) Then
            _databaseFileName = DatabaseStrings.GetString(2271)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2298)) Then
            _databaseFileName = DatabaseStrings.GetString(2343)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2374)) Then
            _databaseFileName = DatabaseStrings.GetString(2411)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2434)) Then
            _databaseFileName = DatabaseStrings.GetString(2473)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2498)) Then
            _databaseFileName = DatabaseStrings.GetString(2539)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2566)) Then
            _databaseFileName = DatabaseStrings.GetString(2611)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2642)) Then
            _databaseFileName = DatabaseStrings.GetString(2673)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2690)) Then
            _databaseFileName = DatabaseStrings.GetString(2731)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2758)) Then
            _databaseFileName = DatabaseStrings.GetString(2803)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2834)) Then
            _databaseFileName = DatabaseStrings.GetString(2883)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2918)) Then
            _databaseFileName = DatabaseStrings.GetString(2961)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(2990)) Then
            _databaseFileName = DatabaseStrings.GetString(3035)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3066)) Then
            _databaseFileName = DatabaseStrings.GetString(3109)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3138)) Then
            _databaseFileName = DatabaseStrings.GetString(3177)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3202)) Then
            _databaseFileName = DatabaseStrings.GetString(3243)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3270)) Then
            ' This is the last name paired with the password at index 1187. The branches after it
            ' switch to a second password.
            _databaseFileName = DatabaseStrings.GetString(3313)
            _databasePassword = DatabaseStrings.GetString(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3342)) Then
            _databaseFileName = DatabaseStrings.GetString(3381)
            ' Index 3406 replaces 1187 from here on. A file matched in this group therefore gets a
            ' different password string than one matched earlier in the chain.
            _databasePassword = DatabaseStrings.GetString(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3435)) Then
            _databaseFileName = DatabaseStrings.GetString(3478)
            _databasePassword = DatabaseStrings.GetString(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3507)) Then
            _databaseFileName = DatabaseStrings.GetString(3556)
            _databasePassword = DatabaseStrings.GetString(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3591)) Then
            _databaseFileName = DatabaseStrings.GetString(3624)
            _databasePassword = DatabaseStrings.GetString(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3643)) Then
            _databaseFileName = DatabaseStrings.GetString(3680)
            _databasePassword = DatabaseStrings.GetString(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3703)) Then
            ' This is the last name in the 3406 group. The next branch moves to the third password
            ' index.
            _databaseFileName = DatabaseStrings.GetString(3744)
            _databasePassword = DatabaseStrings.GetString(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3771)) Then
            _databaseFileName = DatabaseStrings.GetString(3816)
            ' Index 3847 is shared by every remaining branch to the end of the chain.
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3880)) Then
            _databaseFileName = DatabaseStrings.GetString(3921)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(3948)) Then
            _databaseFileName = DatabaseStrings.GetString(3983)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(4004)) Then
            _databaseFileName = DatabaseStrings.GetString(4041)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(4064)) Then
            _databaseFileName = DatabaseStrings.GetString(4097)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(4116)) Then
            _databaseFileName = DatabaseStrings.GetString(4143)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(4156)) Then
            _databaseFileName = DatabaseStrings.GetString(4197)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(4224)) Then
            _databaseFileName = DatabaseStrings.GetString(4261)
            _databasePassword = DatabaseStrings.GetString(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.GetString(4284)) Then
            ' Index 4315 is the name paired with the last probe, 4284. Any new candidate added
            ' after this branch becomes the lowest-priority choice.
            _databaseFileName = DatabaseStrings.GetString(4315)
            ' This keeps the rule that the name and password are always written as a pair, even in
            ' the last branch of the chain.
            _databasePassword = DatabaseStrings.GetString(3847)
        End If

    End Sub

End Class
