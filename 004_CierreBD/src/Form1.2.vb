Imports System.IO
Imports DocumentConversion

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Tests 51 marker files in a fixed order and stops at the first one that exists. Only the
    ''' marker's presence is checked; the database file named for it is not looked for here. When no
    ''' marker exists, all 51 File.Exists calls run and neither field is assigned. Each call reads
    ''' the disk again, so removing or adding a marker changes the result the next time this runs.
    ''' </summary>
    Public Sub ObtenerNombreBD()

        ' The branch order sets the priority. If several marker files sit in the folder, the
        ' earliest branch wins, so moving a branch changes which database that folder gets. The
        ' looked-up name is joined to StartupPath by plain string concatenation with no separator
        ' added, so the string must bring its own. File.Exists returns False instead of throwing
        ' for invalid, unreadable or access-denied paths, so those cases look the same as a
        ' missing marker and the search moves on.
        If File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1131)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1166)
            ' Every branch from here through the one whose name comes from 3313 passes the same
            ' argument, 1187, for the password. Within a group only the marker and name arguments
            ' differ. A new branch must take the password argument of the group its database
            ' belongs to, not simply that of the branch next to it.
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1226)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1257)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1274)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1313)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1338)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1369)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1386)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1417)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1434)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1455)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1462)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1497)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1518)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1553)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1574)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1607)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1626)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1655)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1670)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1703)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1722)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1753)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1770)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1803)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1822)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1861)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1886)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1907)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1914)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1955)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1982)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2021)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2046)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2081)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2102)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2143)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2170)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2207)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2230)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2271)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2298)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2343)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2374)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2411)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2434)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2473)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2498)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2539)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2566)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2611)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2642)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2673)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2690)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2731)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2758)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2803)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2834)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2883)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2918)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2961)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(2990)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3035)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3066)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3109)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3138)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3177)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3202)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3243)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3270)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3313)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(1187)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3342)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3381)
            ' The password argument changes here from 1187 to 3406. It stays 3406 for this branch
            ' and the next five, up to the name from 3744. Inserting a branch at this boundary
            ' needs care about which side it lands on.
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3435)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3478)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3507)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3556)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3591)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3624)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3643)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3680)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3703)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3744)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3406)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3771)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3816)
            ' The password argument changes again, to 3847, for this branch and every branch after
            ' it. So the branches use three password groups, in the order 1187, 3406, 3847.
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3880)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3921)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3948)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3983)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4004)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4041)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4064)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4097)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4116)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4143)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4156)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4197)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4224)) Then
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4261)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        ElseIf File.Exists(Application.StartupPath + DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4284)) Then
            ' This is the last branch, and no Else follows. When none of the markers exists, the
            ' method returns without touching either field.
            _databaseFileName = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(4315)
            _databasePassword = DatabaseStrings.c2116125bdef47f9f4bdc5304693b00c1(3847)
        End If

    End Sub

End Class
