Imports App.Resources

Partial Public Class frmPermisos
    Inherits Form

    ''' <summary>
    ''' Fills trvPermisos with one top-level section per permission area. Each section or option is
    ''' shown only to the user groups tested around it, and the order of the Add calls is the order
    ''' in which they appear. Group tests use two kinds of match. Contains passes when the pooled
    ''' text occurs anywhere inside sGrupoUsuarios, while = and &lt;&gt; need the whole value to
    ''' match. A group that only includes a key text can therefore pass one form and fail the other.
    ''' </summary>
    Private Sub LoadPermissionsTree()
        ' Both keys start from the same pooled entry and only diverge when the branch below runs.
        ' sUserAdmin is the second argument of every section node, so the switch changes all of
        ' them at once. clave_recepcion_con_prec feeds only the children of the section built from
        ' the 15304 entry.
        Dim sUserAdmin As String = ResourceStringPool.ReadPooledString(12362)
        ' Each variable gets its own ReadPooledString call for entry 12362, and only the If below
        ' reassigns them. The children of the 20833 and 21663 sections pass the 12362 entry
        ' directly rather than through either variable. They therefore keep that entry even for
        ' groups where both variables are switched.
        Dim clave_recepcion_con_prec As String = ResourceStringPool.ReadPooledString(12362)
        ' This test runs before the Clear, so if it throws, the tree from the previous call stays
        ' on screen unchanged.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(2057)) Then
            ' From here on, every use of sUserAdmin carries the 12389 entry. That includes the
            ' section nodes and also the four children of the 14587 section, which pass sUserAdmin
            ' as their second argument. This test is a substring match. The second section's
            ' ElseIf and the three-way choice before the 16478 section compare the same 2057 entry
            ' with =. So a group whose text contains the 2057 entry plus other text switches keys
            ' here but fails those exact tests.
            sUserAdmin = ResourceStringPool.ReadPooledString(12389)
            ' Only the children of the 15304 section read this variable: six always and one more
            ' under the five-group test. So this assignment is the only way the 12422 entry enters
            ' the tree.
            clave_recepcion_con_prec = ResourceStringPool.ReadPooledString(12422)
        End If
        ' Clearing first keeps repeated calls from stacking a second copy of every section.
        trvPermisos.Nodes.Clear()
        ' num starts at the Integer default of 0. Each assignment from Nodes.Add replaces it with
        ' the zero-based index of the node just added within that collection. Lines that call Add
        ' without assigning attach their node in exactly the same way.
        Dim num As Integer
        ' First section. Its children come from BuildPermisoTree rather than CreatePermisoNode,
        ' unlike every later section.
        Dim nodoPadre As TreeNode = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(12472)), ResourceStringPool.ReadPooledString(12503))
        ' Options are appended in call order. This first option sits at index 0 of
        ' nodoPadre.Nodes, so num becomes 0 here. Unlike every option added later with
        ' CreatePermisoNode, each option in this section passes three pooled texts to
        ' BuildPermisoTree.
        num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(12548), ResourceStringPool.ReadPooledString(12569), ResourceStringPool.ReadPooledString(12598)))
        ' This option lands at index 1. Its third text, pooled entry 4504, is also the display
        ' text of the 18399 option in the 16586 section.
        num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(12615), ResourceStringPool.ReadPooledString(12638), ResourceStringPool.ReadPooledString(4504)))
        ' The return value of Add is dropped on this line only. The node still lands at index 2,
        ' and num keeps the 1 from the line above until the next assignment.
        nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(12669), ResourceStringPool.ReadPooledString(12692), ResourceStringPool.ReadPooledString(12723)))
        ' Fourth unconditional option, at index 3. None of its three pooled entries is used
        ' anywhere else in this method.
        num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(12742), ResourceStringPool.ReadPooledString(12767), ResourceStringPool.ReadPooledString(12808)))
        ' Index 4. Its third text, entry 12891, comes back as the display text of the 18574 option
        ' in the 16586 section, so editing that entry changes both nodes.
        num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(12829), ResourceStringPool.ReadPooledString(12856), ResourceStringPool.ReadPooledString(12891)))
        ' Index 5. Its third text, entry 12968, is also the display text of the 18505 option in
        ' the 16586 section. After this line the six unconditional options fill indexes 0 to 5,
        ' and each conditional option below starts counting from 6.
        num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(12914), ResourceStringPool.ReadPooledString(12937), ResourceStringPool.ReadPooledString(12968)))
        ' Or does not short-circuit, so every pooled read and Contains call runs even after an
        ' earlier operand has matched. The last operand is an exact match while the others are
        ' substring matches.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' When this test passes, the option takes index 6. Every later option in this section
            ' then sits one position higher than it would for a group that fails the test.
            num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13049), ResourceStringPool.ReadPooledString(13072), ResourceStringPool.ReadPooledString(13103)))
        End If
        ' Same group list as the test above, minus the 12987 substring test.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' Worked case: a group that passes the previous test only through the 12987 substring
            ' gets the 13049 option but not this one. A group that passes through 13008, 13025,
            ' 13042 or the exact 11776 match gets both, with this one directly after.
            num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13122), ResourceStringPool.ReadPooledString(13153), ResourceStringPool.ReadPooledString(13194)))
        End If
        ' The narrowest test in this section: only a group containing the 13042 text or equal to
        ' the 11776 entry.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13221), ResourceStringPool.ReadPooledString(13240), ResourceStringPool.ReadPooledString(13269)))
        ' These five options share one test and are added together or not at all.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13284)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13305)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13324)) Then
            ' The position of this option depends on the three conditional options above. With all
            ' three present it is index 9; with none it is index 6.
            num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13339), ResourceStringPool.ReadPooledString(13356), ResourceStringPool.ReadPooledString(13381)))
            ' Second of the five grouped options, always directly after the 13339 option, because
            ' both sit inside the same branch.
            num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13394), ResourceStringPool.ReadPooledString(13415), ResourceStringPool.ReadPooledString(13444)))
            ' Third grouped option. Its pooled entries 13461, 13478 and 13503 are not reused
            ' elsewhere in this method.
            num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13461), ResourceStringPool.ReadPooledString(13478), ResourceStringPool.ReadPooledString(13503)))
            ' Fourth grouped option, immediately before the last one.
            num = nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13516), ResourceStringPool.ReadPooledString(13537), ResourceStringPool.ReadPooledString(13566)))
            ' Last child of the first section. The section therefore holds at least the six
            ' unconditional options and at most 6 + 3 + 5 = 14 children.
            nodoPadre.Nodes.Add(BuildPermisoTree(ResourceStringPool.ReadPooledString(13583), ResourceStringPool.ReadPooledString(13602), ResourceStringPool.ReadPooledString(13629)))
        End If
        ' The parent is added only after its children are attached, and it is added even when
        ' every conditional child above was skipped.
        num = trvPermisos.Nodes.Add(nodoPadre)
        ' This section node is always built, but it reaches the tree only inside one of the three
        ' branches below. When no branch matches, the node is dropped and the section does not
        ' appear at all.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(13644)), ResourceStringPool.ReadPooledString(13657))
        ' ElseIf makes the three branches exclusive, so a group matching more than one list gets
        ' only the first matching one. The branches pass the same option keys and texts but a
        ' different first argument (13684, 14516, 14564). The options therefore differ per branch
        ' only in that first key and in which extra options are included.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Then
            ' All three branches split the second argument the same way: the 13693 entry for the
            ' first two options and the 13862 entry for the rest. The exception is the second
            ' branch's 14533 option, which also uses 13693. This branch tests only with Contains
            ' and has no exact 11776 match, unlike the first section's tests. So a group equal to
            ' that entry but containing none of the four texts falls through to the later
            ' branches.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(13710)), ResourceStringPool.ReadPooledString(13737)))
            ' Same first and second arguments as the option above. Only the third key 13782 and
            ' the display text 13805 differ.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(13782)), ResourceStringPool.ReadPooledString(13805)))
            ' First option built with 13862 as its second argument, at index 2. Its display text,
            ' entry 13922, is reused by the 18721 option of the 16586 section.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(13893)), ResourceStringPool.ReadPooledString(13922)))
            ' Index 3. The 13947 and 13980 pair appears in all three branches, each time under
            ' that branch's own first argument.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(13947)), ResourceStringPool.ReadPooledString(13980)))
            ' The third key 14043 also appears in the 14935 section and the 15304 section. It is
            ' used in each branch here too, and every place pairs it with a different first
            ' argument or display text.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14043)), ResourceStringPool.ReadPooledString(14070)))
            ' Add result dropped. The node still takes index 5 in this branch.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14153)), ResourceStringPool.ReadPooledString(14172)))
            ' Index 6. The same 14185 and 14216 pair is added in all three branches.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14185)), ResourceStringPool.ReadPooledString(14216)))
            ' Index 7. Third key 14265 with display text 14284, repeated unchanged in the other
            ' two branches.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14265)), ResourceStringPool.ReadPooledString(14284)))
            ' Index 8. The 14331 option is the last one common to all three branches.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14331)), ResourceStringPool.ReadPooledString(14364)))
            ' Tenth child, at index 9. This branch and the second both end with ten children,
            ' while the third has nine.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(13684), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14391)), ResourceStringPool.ReadPooledString(14418)))
            ' As in the other two branches, the section node is attached only after all its
            ' children, so it enters trvPermisos complete. It lands directly after the first
            ' section.
            num = trvPermisos.Nodes.Add(nodoPadre)
        ElseIf SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(14451)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(2057) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(14476)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(14497)) Then
            ' The first two options repeat the first branch's keys and display texts, with 14516
            ' as the first argument in place of 13684.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(13710)), ResourceStringPool.ReadPooledString(13737)))
            ' Index 1, the second option with 13693 as its second argument.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(13782)), ResourceStringPool.ReadPooledString(13805)))
            ' This option has the same display text as the 14391 option of the first branch but a
            ' different third key. That 14391 option is absent from this branch.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(14533)), ResourceStringPool.ReadPooledString(14418)))
            ' From here the list follows the first branch's 13862 options in the same order,
            ' ending with the 14331 option. The 14533 option above has moved these down by one
            ' relative to the first branch. For example, this 13893 option is at index 3 here but
            ' at index 2 in the first branch.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(13893)), ResourceStringPool.ReadPooledString(13922)))
            ' Index 4 in this branch; the matching 13947 option is at index 3 in the first branch.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(13947)), ResourceStringPool.ReadPooledString(13980)))
            ' Index 5. Third key 14043 with display text 14070, as in the other branches.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14043)), ResourceStringPool.ReadPooledString(14070)))
            ' Add result dropped. The node lands at index 6.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14153)), ResourceStringPool.ReadPooledString(14172)))
            ' Index 7.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14185)), ResourceStringPool.ReadPooledString(14216)))
            ' Index 8.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14265)), ResourceStringPool.ReadPooledString(14284)))
            ' Tenth and last child, at index 9.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14516), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14331)), ResourceStringPool.ReadPooledString(14364)))
            ' Add result dropped. The section is appended at the same place in trvPermisos as the
            ' first branch's section, after the first section.
            trvPermisos.Nodes.Add(nodoPadre)
        ElseIf SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13284)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13305)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13324)) Then
            ' The three texts in this test are the same ones that guard the five grouped options
            ' of the first section and the 20644 option. A group reaches this branch only after
            ' failing both earlier tests, and gets the 14564 entry as the first argument of every
            ' child.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(13710)), ResourceStringPool.ReadPooledString(13737)))
            ' Index 1, mirroring the 13782 option of the other branches.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13693), ResourceStringPool.ReadPooledString(13782)), ResourceStringPool.ReadPooledString(13805)))
            ' Index 2. Without the 14533 option this branch lines up with the first branch up to
            ' the 14331 option.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(13893)), ResourceStringPool.ReadPooledString(13922)))
            ' Add result dropped; index 3.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(13947)), ResourceStringPool.ReadPooledString(13980)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14043)), ResourceStringPool.ReadPooledString(14070)))
            ' Add result dropped; index 5.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14153)), ResourceStringPool.ReadPooledString(14172)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14185)), ResourceStringPool.ReadPooledString(14216)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14265)), ResourceStringPool.ReadPooledString(14284)))
            ' Ninth and last child, at index 8. This branch has neither the 14391 option nor the
            ' 14533 option.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14564), ResourceStringPool.ReadPooledString(13862), ResourceStringPool.ReadPooledString(14331)), ResourceStringPool.ReadPooledString(14364)))
            ' Same position in trvPermisos as in the other two branches. A group that fails all
            ' three tests has no section between the first section and the 14587 section.
            trvPermisos.Nodes.Add(nodoPadre)
        End If
        ' Always added; two of its four children depend on the group.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(14587)), ResourceStringPool.ReadPooledString(14604))
        ' The children of this section take the 14635 entry first and sUserAdmin second. They are
        ' the only children in the method that use sUserAdmin, so they also change with the key
        ' switch at the top.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14635), sUserAdmin, ResourceStringPool.ReadPooledString(14648)), ResourceStringPool.ReadPooledString(14669)))
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' Index 1 when present. Its third entry, 14698, is reused by an option of the 21663
            ' section, under a different first key and with display text 22214.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14635), sUserAdmin, ResourceStringPool.ReadPooledString(14698)), ResourceStringPool.ReadPooledString(14715)))
        End If
        ' Index 1 or 2, depending on the test above. Its third entry, 14746, is also the third
        ' argument of the 20833 section node, there with 12453 as the first argument.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14635), sUserAdmin, ResourceStringPool.ReadPooledString(14746)), ResourceStringPool.ReadPooledString(14779)))
        ' Same five tests as the previous condition in a different order. Since Or evaluates all
        ' of them, the order does not change the result.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Then
            ' Worked case: a group that passes the five-group test gets four children, 14648,
            ' 14698, 14746 and this one at index 3. A group that fails it gets only the 14648 and
            ' 14746 children.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14635), sUserAdmin, ResourceStringPool.ReadPooledString(14826)), ResourceStringPool.ReadPooledString(14839)))
        End If
        ' This Add is outside both Ifs, so the section appears even when it holds only its two
        ' unconditional children.
        num = trvPermisos.Nodes.Add(nodoPadre)
        ' The usual five-group test plus an exact match on the 14908 entry, so that group also
        ' sees this section.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(14908) Then
            ' Unlike the second section, this node is created only inside the If. Nothing is built
            ' for groups that fail the test.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(14935)), ResourceStringPool.ReadPooledString(14950))
            ' Children use the 14979 entry first and the 14990 entry second. Neither is tied to
            ' the key switch at the top.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14979), ResourceStringPool.ReadPooledString(14990), ResourceStringPool.ReadPooledString(15015)), ResourceStringPool.ReadPooledString(15048)))
            ' The shared third key 14043 again, here with display text 15077.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14979), ResourceStringPool.ReadPooledString(14990), ResourceStringPool.ReadPooledString(14043)), ResourceStringPool.ReadPooledString(15077)))
            ' Index 2.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14979), ResourceStringPool.ReadPooledString(14990), ResourceStringPool.ReadPooledString(15114)), ResourceStringPool.ReadPooledString(15149)))
            ' Fourth child, at index 3. When this section is added it always has exactly these
            ' four children.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(14979), ResourceStringPool.ReadPooledString(14990), ResourceStringPool.ReadPooledString(15196)), ResourceStringPool.ReadPooledString(15219)))
            ' Add result dropped. The section follows the 14587 section.
            trvPermisos.Nodes.Add(nodoPadre)
        End If
        ' Identical test to the previous block; this section is added without children.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(14908) Then
            ' Its third entry, 15258, is also the third argument of the 20794 section. That
            ' section is built with the same 12453 first argument and sUserAdmin, so the two
            ' differ only in display text.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(15258)), ResourceStringPool.ReadPooledString(15283))
            ' Added directly after the 14935 section, with no children.
            num = trvPermisos.Nodes.Add(nodoPadre)
        End If
        ' Always added. Its children take clave_recepcion_con_prec as the second argument instead
        ' of sUserAdmin, so the switch at the top sets them to the 12422 entry for groups
        ' containing the 2057 text.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(15304)), ResourceStringPool.ReadPooledString(15319))
        ' Every child takes the 15348 entry first and clave_recepcion_con_prec second. This first
        ' child is at index 0.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(15359)), ResourceStringPool.ReadPooledString(15380)))
        ' Add result dropped; index 1.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(15419)), ResourceStringPool.ReadPooledString(15440)))
        ' Index 2.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(15473)), ResourceStringPool.ReadPooledString(15508)))
        ' Index 3.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(15555)), ResourceStringPool.ReadPooledString(15582)))
        ' Index 4.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(15603)), ResourceStringPool.ReadPooledString(15632)))
        ' Third key 14043 again, here with display text 15673, at index 5.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(14043)), ResourceStringPool.ReadPooledString(15673)))
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' Seventh child at index 6 when the five-group test passes; otherwise the section
            ' stops at six children.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15348), clave_recepcion_con_prec, ResourceStringPool.ReadPooledString(15718)), ResourceStringPool.ReadPooledString(15741)))
        End If
        ' Add result dropped. The section is appended whether or not the conditional child was
        ' attached.
        trvPermisos.Nodes.Add(nodoPadre)
        ' Shown to every group, with five unconditional options.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(15772)), ResourceStringPool.ReadPooledString(15803))
        ' None of the five Add results in this section is stored. Each child takes the 15858 entry
        ' first and the 15891 entry second.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15858), ResourceStringPool.ReadPooledString(15891), ResourceStringPool.ReadPooledString(15930)), ResourceStringPool.ReadPooledString(15957)))
        ' Index 1.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15858), ResourceStringPool.ReadPooledString(15891), ResourceStringPool.ReadPooledString(16004)), ResourceStringPool.ReadPooledString(16021)))
        ' Index 2.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15858), ResourceStringPool.ReadPooledString(15891), ResourceStringPool.ReadPooledString(16068)), ResourceStringPool.ReadPooledString(16103)))
        ' Index 3.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15858), ResourceStringPool.ReadPooledString(15891), ResourceStringPool.ReadPooledString(16156)), ResourceStringPool.ReadPooledString(16181)))
        ' Fifth child, at index 4.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(15858), ResourceStringPool.ReadPooledString(15891), ResourceStringPool.ReadPooledString(16226)), ResourceStringPool.ReadPooledString(16259)))
        ' Added after the 15304 section and before the three-way choice below.
        trvPermisos.Nodes.Add(nodoPadre)
        ' Three-way choice. The first branch adds both the 5568 and 16341 sections. A group
        ' exactly equal to the 14908 entry gets only the 16341 section. Every other group gets a
        ' 5568 section whose display text is the 16409 entry instead of 16300.
        If SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(2057) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13284)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13324)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13305)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(14451)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(14476)) Then
            ' This test mixes one exact match (= 2057) with five substring tests. For example, a
            ' group text that contains the 2057 entry plus extra characters fails that operand. It
            ' passes only if one of the five Contains tests holds.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(5568)), ResourceStringPool.ReadPooledString(16300))
            ' The 5568 section is attached first, so it always precedes the 16341 section in this
            ' branch.
            num = trvPermisos.Nodes.Add(nodoPadre)
            ' nodoPadre is reassigned to a new node before the second Add. A TreeNode can belong
            ' to only one collection, so adding the same node again would throw.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(16341)), ResourceStringPool.ReadPooledString(16360))
            ' After this line the first branch has added two sections, both without children.
            num = trvPermisos.Nodes.Add(nodoPadre)
        ElseIf SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(14908) Then
            ' Same Permisos arguments and display text as the 16341 section of the first branch.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(16341)), ResourceStringPool.ReadPooledString(16360))
            ' Add result dropped. Groups reaching this branch get no 5568 section at all.
            trvPermisos.Nodes.Add(nodoPadre)
        Else
            ' Same Permisos arguments as the 5568 section of the first branch. Only the display
            ' text changes, from 16300 to 16409.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(5568)), ResourceStringPool.ReadPooledString(16409))
            ' Added in the same position the first branch uses, directly after the 15772 section.
            num = trvPermisos.Nodes.Add(nodoPadre)
        End If
        ' Only for groups whose text contains the 13025 entry.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Then
            ' A section without children.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(16478)), ResourceStringPool.ReadPooledString(16501))
            ' When present, it sits between the section chosen above and the 16586 section.
            num = trvPermisos.Nodes.Add(nodoPadre)
        End If
        ' The largest section, always added. Most of its options are unconditional. The
        ' conditional ones sit in the middle of the list, so whether they are present shifts the
        ' position of every later option.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(16586)), ResourceStringPool.ReadPooledString(16607))
        ' Every child of this section takes the 16642 entry first and the 10545 entry second.
        ' Neither is tied to the key switch. This first child is at index 0.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(16679)), ResourceStringPool.ReadPooledString(16720)))
        ' Add result dropped; index 1.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(16759)), ResourceStringPool.ReadPooledString(16794)))
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(16851)), ResourceStringPool.ReadPooledString(16900)))
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(16953)), ResourceStringPool.ReadPooledString(17006)))
        ' Add result dropped; index 4.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17059)), ResourceStringPool.ReadPooledString(17088)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17137)), ResourceStringPool.ReadPooledString(17168)))
        ' Seventh unconditional child, at index 6. When the single-line If below passes, the 17317
        ' option takes index 7 and pushes the 17397 option from 7 to 8.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17231)), ResourceStringPool.ReadPooledString(17266)))
        ' Single-line If: only this one option depends on the test.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17317)), ResourceStringPool.ReadPooledString(17356)))
        ' Index 7 or 8, depending on the single-line If above.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17397)), ResourceStringPool.ReadPooledString(17436)))
        ' The Then branch is empty, so the option below is added only for groups outside the
        ' five-group list. This is the inverse of the test that guards the 17317 option above.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
        Else
            ' For a group that fails the five-group test, this option lands at index 8, directly
            ' after the 17397 option. Since the same five tests guard the 17317 option, each group
            ' gets exactly one of the two whenever both tests give the same result.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17477)), ResourceStringPool.ReadPooledString(17502)))
        End If
        ' Another option limited to groups containing the 13025 text, placed between unconditional
        ' options.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Then
            ' Index 9 when present, since exactly one of the 17317 and 17477 options always
            ' precedes it.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17541)), ResourceStringPool.ReadPooledString(17588)))
        End If
        ' From here, each index is shifted by whether the 17541 option above was added. For
        ' example, this option is at index 9 for a group without the 13025 text and at index 10
        ' for one with it.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17637)), ResourceStringPool.ReadPooledString(17678)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17729)), ResourceStringPool.ReadPooledString(17768)))
        ' Add result dropped.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17809)), ResourceStringPool.ReadPooledString(17848)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17889)), ResourceStringPool.ReadPooledString(17922)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(17963)), ResourceStringPool.ReadPooledString(18008)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18051)), ResourceStringPool.ReadPooledString(18086)))
        ' Add result dropped.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18123)), ResourceStringPool.ReadPooledString(18154)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18191)), ResourceStringPool.ReadPooledString(18232)))
        ' Add result dropped. This is the last of nine unconditional options in a row.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18269)), ResourceStringPool.ReadPooledString(18304)))
        ' The display texts of this option and the next two reuse pooled entries passed as third
        ' arguments in the first section. Editing one of those entries changes both places.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18345)), ResourceStringPool.ReadPooledString(12598)))
        ' Display text 12723 reused from the 12669 option of the first section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18374)), ResourceStringPool.ReadPooledString(12723)))
        ' Display text 4504 reused from the 12615 option of the first section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18399)), ResourceStringPool.ReadPooledString(4504)))
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' The display text reuses the 13103 entry from the first section, under the same
            ' five-group test used there.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18424)), ResourceStringPool.ReadPooledString(13103)))
        End If
        ' Add result dropped. This option follows either the 18424 option or the 18399 option,
        ' depending on the test above.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18449)), ResourceStringPool.ReadPooledString(18476)))
        ' Display text 12968 reused from the 12914 option of the first section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18505)), ResourceStringPool.ReadPooledString(12968)))
        ' The same third key and display text, 18530 and 18555, are used again as the second child
        ' of the 20833 section, under different first and second keys.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18530)), ResourceStringPool.ReadPooledString(18555)))
        ' Display text 12891 reused from the 12829 option of the first section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18574)), ResourceStringPool.ReadPooledString(12891)))
        ' Add result dropped.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18603)), ResourceStringPool.ReadPooledString(18630)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18651)), ResourceStringPool.ReadPooledString(18678)))
        ' Display text 13922 is shared with the 13893 options of the second section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18721)), ResourceStringPool.ReadPooledString(13922)))
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Then
            ' The second option in this section limited to groups containing the 13025 text. It
            ' sits right after the 18721 option.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18750)), ResourceStringPool.ReadPooledString(18783)))
        End If
        ' Unconditional options continue from here in a run of sixteen, ending with the 19894
        ' option.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18810)), ResourceStringPool.ReadPooledString(18855)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(18918)), ResourceStringPool.ReadPooledString(18965)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19008)), ResourceStringPool.ReadPooledString(19051)))
        ' Inside this run each option's index still depends on every conditional option added
        ' earlier in the section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19072)), ResourceStringPool.ReadPooledString(19109)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19144)), ResourceStringPool.ReadPooledString(19183)))
        ' Add result dropped.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19218)), ResourceStringPool.ReadPooledString(19263)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19310)), ResourceStringPool.ReadPooledString(19345)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19384)), ResourceStringPool.ReadPooledString(19421)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19456)), ResourceStringPool.ReadPooledString(19483)))
        ' Add result dropped only where the line has no assignment; this line stores the index in
        ' num.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19526)), ResourceStringPool.ReadPooledString(19557)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19598)), ResourceStringPool.ReadPooledString(19617)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19630)), ResourceStringPool.ReadPooledString(19661)))
        ' Add result dropped.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19706)), ResourceStringPool.ReadPooledString(19745)))
        ' Add result dropped.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19778)), ResourceStringPool.ReadPooledString(19807)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19830)), ResourceStringPool.ReadPooledString(19861)))
        ' Add result dropped. This is the last of the sixteen unconditional options before the
        ' conditional blocks.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19894)), ResourceStringPool.ReadPooledString(19939)))
        ' Same five-group test as the next block. The two blocks stay separate, so the options
        ' keep their place relative to each other.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' First of three options under the five-group test. Its Add result is dropped.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(19982)), ResourceStringPool.ReadPooledString(20007)))
            ' Second of the three options in this block.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20062)), ResourceStringPool.ReadPooledString(20089)))
            ' Last of the three options in this block.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20172)), ResourceStringPool.ReadPooledString(20203)))
        End If
        ' Second block under the same five-group test, with two options.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' Added directly after the 20172 option when the tests pass.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20276)), ResourceStringPool.ReadPooledString(20309)))
            ' Last option of this block.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20338)), ResourceStringPool.ReadPooledString(20371)))
        End If
        ' Unconditional, placed between conditional blocks. Its index depends on how many of those
        ' blocks were added.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20400)), ResourceStringPool.ReadPooledString(20423)))
        ' Unconditional. For a group failing the five-group test it follows the 20400 option
        ' directly, as it does for every group.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20450)), ResourceStringPool.ReadPooledString(20487)))
        ' Third block under the same five-group test.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(12987)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13008)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13025)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13042)) Or SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(11776) Then
            ' Add result dropped.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20520)), ResourceStringPool.ReadPooledString(20551)))
            ' Last option of this block.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20578)), ResourceStringPool.ReadPooledString(20613)))
        End If
        ' Same three groups that receive the block of five options in the first section.
        If SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13284)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13305)) Or SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(13324)) Then nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(16642), ResourceStringPool.ReadPooledString(10545), ResourceStringPool.ReadPooledString(20644)), ResourceStringPool.ReadPooledString(20685)))
        ' Worked counts: the section holds 45 unconditional options. A group that passes the
        ' five-group test but contains none of the 13025, 13284, 13305 or 13324 texts gets 45 + 9
        ' = 54 children. A group failing every test gets 46, the extra one being the 17477 option.
        num = trvPermisos.Nodes.Add(nodoPadre)
        ' Always added and has no children.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(20728)), ResourceStringPool.ReadPooledString(20751))
        ' Added to every group, directly after the 16586 section, with no children.
        trvPermisos.Nodes.Add(nodoPadre)
        ' Passes only when sGrupoUsuarios equals the 13324 entry exactly. And evaluates all three
        ' parts without short-circuiting. This test needs = on the 13324 entry and the test before
        ' the last section needs <> on the same entry, so at most one of those two sections is
        ' added.
        If Not SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(2057)) And SessionData.sGrupoUsuarios <> ResourceStringPool.ReadPooledString(14497) And SessionData.sGrupoUsuarios = ResourceStringPool.ReadPooledString(13324) Then
            ' Built only inside this If, so no node exists for groups that fail the test.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(15258)), ResourceStringPool.ReadPooledString(20794))
            ' When added, this section follows the 20728 section and precedes the 20833 section.
            num = trvPermisos.Nodes.Add(nodoPadre)
        End If
        ' Always added. The section node still takes sUserAdmin, but every child uses the 12362
        ' entry directly as its second argument.
        nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(14746)), ResourceStringPool.ReadPooledString(20833))
        ' Every child takes the 20878 entry first. This first child is at index 0.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(20905)), ResourceStringPool.ReadPooledString(20928)))
        ' Same third key and display text as the 18530 option of the 16586 section.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(18530)), ResourceStringPool.ReadPooledString(18555)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(20967)), ResourceStringPool.ReadPooledString(21002)))
        ' Index 3.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21039)), ResourceStringPool.ReadPooledString(21060)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21095)), ResourceStringPool.ReadPooledString(21114)))
        ' Add result dropped; index 5.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21147)), ResourceStringPool.ReadPooledString(21168)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21199)), ResourceStringPool.ReadPooledString(21224)))
        ' Index 7.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21281)), ResourceStringPool.ReadPooledString(21308)))
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21345)), ResourceStringPool.ReadPooledString(21374)))
        ' Add result dropped; index 9.
        nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21459)), ResourceStringPool.ReadPooledString(21490)))
        ' Eleventh child, at index 10.
        num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(20878), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21573)), ResourceStringPool.ReadPooledString(21602)))
        ' Add result dropped. The section is always appended with all eleven children.
        trvPermisos.Nodes.Add(nodoPadre)
        ' Shown to every group except those containing the 2057 text or equal to the 14497 or
        ' 13324 entries. Its children use the 12362 entry directly as the second argument, so the
        ' key switch at the top does not affect them.
        If Not SessionData.sGrupoUsuarios.Contains(ResourceStringPool.ReadPooledString(2057)) And SessionData.sGrupoUsuarios <> ResourceStringPool.ReadPooledString(14497) And SessionData.sGrupoUsuarios <> ResourceStringPool.ReadPooledString(13324) Then
            ' Built only inside this If, unlike the unconditional 20833 section above it.
            nodoPadre = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(12453), sUserAdmin, ResourceStringPool.ReadPooledString(21663)), ResourceStringPool.ReadPooledString(21674))
            ' Every child takes the 21713 entry first. This first child is at index 0.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21720)), ResourceStringPool.ReadPooledString(21735)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21770)), ResourceStringPool.ReadPooledString(21807)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21846)), ResourceStringPool.ReadPooledString(21867)))
            ' Index 3.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21908)), ResourceStringPool.ReadPooledString(21931)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(21994)), ResourceStringPool.ReadPooledString(22031)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22072)), ResourceStringPool.ReadPooledString(22099)))
            ' Index 6.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22150)), ResourceStringPool.ReadPooledString(22169)))
            ' Third key 14698 is reused from the 14635 section, here with display text 22214.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(14698)), ResourceStringPool.ReadPooledString(22214)))
            ' Add result dropped; index 8.
            nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22271)), ResourceStringPool.ReadPooledString(22292)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22353)), ResourceStringPool.ReadPooledString(22372)))
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22429)), ResourceStringPool.ReadPooledString(22452)))
            ' Twelfth child, at index 11.
            num = nodoPadre.Nodes.Add(CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(21713), ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22515)), ResourceStringPool.ReadPooledString(22540)))
            ' Add result dropped. For groups that pass this test, this is the last section in
            ' trvPermisos.
            trvPermisos.Nodes.Add(nodoPadre)
        End If
    End Sub

End Class
