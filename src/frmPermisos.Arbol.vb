' Fills the form's trvPermisos tree with permission sections, each a root TreeNode holding child
' entries, and every key and string comes from StringLookup.GetText by number. Most entries start
' as a Permisos built from three looked-up strings, which is passed to CreateNode together with a
' fourth looked-up string; CreatePermissionNode instead receives three strings directly. A single
' local variable holds the section being built: its root is created, its children are appended in
' order, and only then is it attached to the tree, which frees the variable for the next section.
' Whether a section or child exists is decided at the point where it is added, so optional entries
' keep fixed positions relative to the fixed ones.
Imports AccessControl.Support

Partial Public Class frmPermisos

    ''' <summary>
    ''' Rebuilds the whole permission tree on each call. Top-level sections appear in the order of
    ''' their Nodes.Add calls. Which sections and entries exist depends on three inputs: the value
    ''' read just below, the comparison of DatabaseType with GetText(5168), and
    ''' FeatureFlags.Enabled.
    ''' </summary>
    Private Sub LoadPermissionTree()

        ' Permitir_Notas_Credito is called once per rebuild and its answer is kept here. The
        ' standalone section, the optional child of the section after it, and the optional child
        ' of whichever large section is built near the end therefore all see the same answer.
        Dim mostrar_notas_credito As Boolean = Permitir_Notas_Credito()
        ' Reused for every section. Once a root is reassigned, the previous one is reachable only
        ' through trvPermisos.Nodes, so each section's trvPermisos.Nodes.Add must run before the
        ' next assignment or that section is lost.
        Dim nodo As TreeNode

        ' Without this Clear a second call would append a second full set of sections after the
        ' first, because every step below only calls Nodes.Add and never finds or replaces an
        ' existing node.
        trvPermisos.Nodes.Clear()

        ' First section: it is the only one built partly with CreatePermissionNode, which gets
        ' three looked-up strings and no separate Permisos. Its eight CreatePermissionNode entries
        ' and two CreateNode entries are interleaved, and the order of these Nodes.Add calls is
        ' the order the children take.
        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(6936)), StringLookup.GetText(6969))
        ' Of these CreatePermissionNode calls, the pairs formed by the first and third arguments
        ' 7014/7118, 7256/7352 and 6738/7440 appear again as third key and fourth string in the
        ' closing entries of the large section near the end.
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7014), StringLookup.GetText(7043), StringLookup.GetText(7118)))
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7141), StringLookup.GetText(7166), StringLookup.GetText(7237)))
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7256), StringLookup.GetText(7281), StringLookup.GetText(7352)))
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(6738), StringLookup.GetText(7371), StringLookup.GetText(7440)))
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7457), StringLookup.GetText(7482), StringLookup.GetText(7553)))
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7572), StringLookup.GetText(7597), StringLookup.GetText(7668)))
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7687), StringLookup.GetText(7704), StringLookup.GetText(7785)))
        ' These two CreateNode children share first key 6803 and second key 6713 and differ only
        ' in third key and fourth string. In each CreatePermissionNode entry around them, all
        ' three keys are distinct.
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(6803), StringLookup.GetText(6713), StringLookup.GetText(7806)), StringLookup.GetText(7839)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(6803), StringLookup.GetText(6713), StringLookup.GetText(7918)), StringLookup.GetText(7939)))
        ' The last child is again a CreatePermissionNode entry, so the ten children run eight,
        ' two, then one more of the first kind in the middle order shown.
        nodo.Nodes.Add(CreatePermissionNode(StringLookup.GetText(7996), StringLookup.GetText(8015), StringLookup.GetText(8080)))
        trvPermisos.Nodes.Add(nodo)

        '--------------------------------------------------------------------------------------------

        If DatabaseType <> StringLookup.GetText(5168) Then

            ' Branch for DatabaseType different from lookup 5168. It adds five sections, the same
            ' count as the other branch, though not the same ones. Every Permisos passes 6713 as
            ' second argument except the children of the last section. Sections rooted at third
            ' keys 8093, 8436 and 9242 have counterparts in the other branch; those rooted at 8774
            ' and 9596 exist only here.
            nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(8093)), StringLookup.GetText(8112))
            ' Child with third key 8156 is the one entry missing from the matching section in the
            ' other branch, which starts directly with the 8244 child.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8156)), StringLookup.GetText(8171)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8244)), StringLookup.GetText(8263)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(5457)), StringLookup.GetText(8316)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8353)), StringLookup.GetText(8378)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(6738)), StringLookup.GetText(8407)))
            trvPermisos.Nodes.Add(nodo)

            ' This root passes 8143 as its first argument, the same key its children use, while
            ' most other section roots pass 6784. The same holds for the roots with third keys
            ' 8774, 9242, 10267, 10535, 10945 and 11203.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8436)), StringLookup.GetText(8465))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8508)), StringLookup.GetText(8547)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8582)), StringLookup.GetText(8619)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8670)), StringLookup.GetText(8709)))
            trvPermisos.Nodes.Add(nodo)

            ' Five unconditional children; the whole section is absent when DatabaseType equals
            ' lookup 5168. Its third key 8774 is reused by a child of the section rooted at third
            ' key 6738 in the same database case.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8774)), StringLookup.GetText(8799))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8836)), StringLookup.GetText(8867)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8894)), StringLookup.GetText(8937)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(8982)), StringLookup.GetText(9017)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9054)), StringLookup.GetText(9099)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9146)), StringLookup.GetText(9185)))
            trvPermisos.Nodes.Add(nodo)

            ' Its four children use the same third keys and fourth strings as its counterpart in
            ' the other branch, which differs only in second key.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9242)), StringLookup.GetText(9263))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9298)), StringLookup.GetText(9329)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9356)), StringLookup.GetText(9397)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9440)), StringLookup.GetText(9473)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(9508)), StringLookup.GetText(9551)))
            trvPermisos.Nodes.Add(nodo)

            ' The root's fourth string is key 8171, the same string given to the first child of
            ' the first section in this branch. All nine children pass first key 9609, and they
            ' split by second argument: three with 9618, then six with 9781.
            nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(9596)), StringLookup.GetText(8171))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9618), StringLookup.GetText(9635)), StringLookup.GetText(9656)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9618), StringLookup.GetText(9669)), StringLookup.GetText(9696)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9618), StringLookup.GetText(9717)), StringLookup.GetText(9748)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9781), StringLookup.GetText(9812)), StringLookup.GetText(9843)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9781), StringLookup.GetText(9890)), StringLookup.GetText(9909)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9781), StringLookup.GetText(9956)), StringLookup.GetText(9983)))
            ' The pair of third key 10066 and string 10085 recurs: 10066 is the root third key of
            ' the later section whose children all take 10085 as first argument, and the large
            ' section near the end has the same pair.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9781), StringLookup.GetText(10066)), StringLookup.GetText(10085)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9781), StringLookup.GetText(10098)), StringLookup.GetText(10125)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(9609), StringLookup.GetText(9781), StringLookup.GetText(10172)), StringLookup.GetText(10201)))
            trvPermisos.Nodes.Add(nodo)

        Else

            ' Branch for DatabaseType equal to lookup 5168. Every Permisos here passes 10226 as
            ' second argument, where the matching sections in the first branch pass 6713, so the
            ' same third keys are paired with a different second key depending on the database
            ' type.
            nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(10226), StringLookup.GetText(8093)), StringLookup.GetText(8112))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(8244)), StringLookup.GetText(8263)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(5457)), StringLookup.GetText(8316)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(8353)), StringLookup.GetText(8378)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(6738)), StringLookup.GetText(8407)))
            trvPermisos.Nodes.Add(nodo)

            ' Same three children as its counterpart in the first branch, with 10226 in place of
            ' 6713.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(8436)), StringLookup.GetText(8465))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(8508)), StringLookup.GetText(8547)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(8582)), StringLookup.GetText(8619)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(8670)), StringLookup.GetText(8709)))
            trvPermisos.Nodes.Add(nodo)

            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(9242)), StringLookup.GetText(9263))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(9298)), StringLookup.GetText(9329)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(9356)), StringLookup.GetText(9397)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(9440)), StringLookup.GetText(9473)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(9508)), StringLookup.GetText(9551)))
            trvPermisos.Nodes.Add(nodo)

            ' This section and the next exist only in this branch. Their root third keys, 10267
            ' and 10535, reappear with 8436 as child keys of the section rooted at third key 6738
            ' in the same database case further down.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10267)), StringLookup.GetText(10292))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10349)), StringLookup.GetText(10380)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10411)), StringLookup.GetText(10442)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10487)), StringLookup.GetText(10502)))
            trvPermisos.Nodes.Add(nodo)

            ' After this section there are six top-level nodes in either branch: the first section
            ' plus five from whichever branch ran.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10535)), StringLookup.GetText(10570))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10625)), StringLookup.GetText(10666)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10713)), StringLookup.GetText(10762)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(10226), StringLookup.GetText(10821)), StringLookup.GetText(10870)))
            trvPermisos.Nodes.Add(nodo)

        End If

        '-------------------------------------------------------------------------------------

        If mostrar_notas_credito Then

            ' Added only when mostrar_notas_credito is True. It sits between the
            ' database-dependent sections and the ones after, so leaving it out moves every later
            ' top-level node up one index.
            nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(10945)), StringLookup.GetText(10966))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(10999)), StringLookup.GetText(11028)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11053)), StringLookup.GetText(11092)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11133)), StringLookup.GetText(11160)))
            ' With the section attached here the tree holds seven top-level nodes; without it,
            ' six.
            trvPermisos.Nodes.Add(nodo)

        End If

        '------------------------------------------------------------------------------------------

        nodo = CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11203)), StringLookup.GetText(11216))
        ' The number of children in this section varies: three always, plus 11347 when
        ' DatabaseType differs from lookup 5168 and 11615 when mostrar_notas_credito is True,
        ' giving three to five. Each optional child is added at a fixed point, so the three fixed
        ' children keep their relative order.
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11239)), StringLookup.GetText(11292)))

        If DatabaseType <> StringLookup.GetText(5168) Then
            ' The 11347 entry follows the same rule in the large section near the end, where it
            ' appears only in the branch for DatabaseType different from lookup 5168, so the two
            ' places agree.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11347)), StringLookup.GetText(11390)))
        End If

        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11439)), StringLookup.GetText(11484)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11531)), StringLookup.GetText(11572)))

        If mostrar_notas_credito Then
            ' Here the optional 11615/11658 child comes last. In the large section near the end
            ' the same pair is placed right after the 11239 entry instead.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(8143), StringLookup.GetText(6713), StringLookup.GetText(11615)), StringLookup.GetText(11658)))
        End If

        trvPermisos.Nodes.Add(nodo)

        '----------------------------------------------------------------------------------------------

        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(10066)), StringLookup.GetText(11703))
        ' All four children take 10085 as first argument, the string paired with the root's third
        ' key 10066 in other sections.
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(10085), StringLookup.GetText(6713), StringLookup.GetText(11734)), StringLookup.GetText(11761)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(10085), StringLookup.GetText(6713), StringLookup.GetText(11818)), StringLookup.GetText(11855)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(10085), StringLookup.GetText(6713), StringLookup.GetText(5457)), StringLookup.GetText(11892)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(10085), StringLookup.GetText(6713), StringLookup.GetText(1181)), StringLookup.GetText(11931)))
        trvPermisos.Nodes.Add(nodo)

        '----------------------------------------------------------------------------------------------

        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(11982)), StringLookup.GetText(11999))
        ' Seven children, all with first key 12028 and second key 6713. No condition touches this
        ' section, so its shape never varies.
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12039)), StringLookup.GetText(12060)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12099)), StringLookup.GetText(12124)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12165)), StringLookup.GetText(12186)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12219)), StringLookup.GetText(12244)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12315)), StringLookup.GetText(12350)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12397)), StringLookup.GetText(12424)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(12028), StringLookup.GetText(6713), StringLookup.GetText(12445)), StringLookup.GetText(12474)))
        trvPermisos.Nodes.Add(nodo)

        '----------------------------------------------------------------------------------------------

        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(6738)), StringLookup.GetText(12515))
        ' Root third key 6738 and children's first key 7440 are the first and third arguments of
        ' one CreatePermissionNode entry in the first section. These six children are
        ' unconditional and use second key 6761.
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12562)), StringLookup.GetText(12577)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12626)), StringLookup.GetText(12641)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12676)), StringLookup.GetText(12701)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12722)), StringLookup.GetText(12753)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12778)), StringLookup.GetText(12811)))
        nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12840)), StringLookup.GetText(12871)))

        If DatabaseType <> StringLookup.GetText(5168) Then
            ' When DatabaseType differs from lookup 5168 three children with second key 6761
            ' follow; otherwise four with second key 13033. Key 12918, with string 12941, is in
            ' both groups but at different positions: first of three here, last of four below.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12918)), StringLookup.GetText(12941)))
            ' Key 8774 matches the third key of the section root that exists only in this database
            ' case.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(8774)), StringLookup.GetText(12958)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(12977)), StringLookup.GetText(13008)))
        Else
            ' Third keys 10267, 8436 and 10535 match the roots of the sections built in the same
            ' database case earlier. Key 13008 is given here to 8436 and in the other group to
            ' 12977.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(13033), StringLookup.GetText(10267)), StringLookup.GetText(13064)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(13033), StringLookup.GetText(8436)), StringLookup.GetText(13008)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(13033), StringLookup.GetText(10535)), StringLookup.GetText(13107)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(13033), StringLookup.GetText(12918)), StringLookup.GetText(12941)))
        End If

        If FeatureFlags.Enabled Then
            ' FeatureFlags.Enabled is evaluated at this point, not at the start. When it is set,
            ' its child, third key 13144, always comes after the database-dependent children. The
            ' section ends with six fixed children plus three or four plus zero or one, nine to
            ' eleven in all.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(7440), StringLookup.GetText(6761), StringLookup.GetText(13144)), StringLookup.GetText(13161)))
        End If

        trvPermisos.Nodes.Add(nodo)

        '----------------------------------------------------------------------------------------------

        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(13236)), StringLookup.GetText(13269))
        ' Root-only section: it gets no children before it is attached.
        trvPermisos.Nodes.Add(nodo)

        '----------------------------------------------------------------------------------------------

        If DatabaseType = StringLookup.GetText(5168) Then

            ' This test checks for equality, unlike the earlier ones on the same value, which test
            ' inequality first. Both versions of this large section share root keys 13337/13360
            ' and first child key 13395. This one passes second key 13314 and holds 36 fixed
            ' children plus one optional; the other passes 6713 and holds 43 plus one.
            nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(13314), StringLookup.GetText(13337)), StringLookup.GetText(13360))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(1181)), StringLookup.GetText(13412)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(13475)), StringLookup.GetText(13516)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(12977)), StringLookup.GetText(13008)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(13555)), StringLookup.GetText(13598)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(13637)), StringLookup.GetText(13688)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(13735)), StringLookup.GetText(13770)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(13821)), StringLookup.GetText(13866)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(13937)), StringLookup.GetText(13980)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14021)), StringLookup.GetText(14040)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(10066)), StringLookup.GetText(10085)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14103)), StringLookup.GetText(14130)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14187)), StringLookup.GetText(14234)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14283)), StringLookup.GetText(14322)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14363)), StringLookup.GetText(14392)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(11239)), StringLookup.GetText(11292)))

            If mostrar_notas_credito Then
                ' The optional 11615/11658 child goes right after the 11239 entry, so when it is
                ' present every later child moves down one position.
                nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(11615)), StringLookup.GetText(11658)))
            End If

            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(11439)), StringLookup.GetText(11484)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(11531)), StringLookup.GetText(11572)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(10487)), StringLookup.GetText(14443)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14494)), StringLookup.GetText(14509)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14552)), StringLookup.GetText(14567)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14602)), StringLookup.GetText(14651)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14708)), StringLookup.GetText(14753)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14818)), StringLookup.GetText(14857)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14894)), StringLookup.GetText(14929)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(14960)), StringLookup.GetText(14995)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(7918)), StringLookup.GetText(15026)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(15041)), StringLookup.GetText(15086)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(15151)), StringLookup.GetText(15194)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(15257)), StringLookup.GetText(15298)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(15337)), StringLookup.GetText(15380)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(15421)), StringLookup.GetText(15464)))
            ' Three of these closing five entries reuse first-section pairs: 7256 with 7352, 6738
            ' with 7440, and 7014 with 7118.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(7256)), StringLookup.GetText(7352)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(7141)), StringLookup.GetText(15491)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(6738)), StringLookup.GetText(7440)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(7014)), StringLookup.GetText(7118)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(13314), StringLookup.GetText(5457)), StringLookup.GetText(7553)))
            trvPermisos.Nodes.Add(nodo)

        Else

            ' Branch for DatabaseType different from lookup 5168. It has every child of the other
            ' branch, in the same relative order, plus seven with third keys 15554, 15640, 15730,
            ' 11347, 15850, 15918 and 15998. These are interleaved rather than appended, so a
            ' given key's position differs between the two versions.
            nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(13337)), StringLookup.GetText(13360))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(1181)), StringLookup.GetText(13412)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(13475)), StringLookup.GetText(13516)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(12977)), StringLookup.GetText(13008)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(13555)), StringLookup.GetText(13598)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15554)), StringLookup.GetText(15599)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(13637)), StringLookup.GetText(13688)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(13735)), StringLookup.GetText(13770)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15640)), StringLookup.GetText(15677)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(13821)), StringLookup.GetText(13866)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15730)), StringLookup.GetText(15777)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(13937)), StringLookup.GetText(13980)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14021)), StringLookup.GetText(14040)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(10066)), StringLookup.GetText(10085)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14103)), StringLookup.GetText(14130)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14187)), StringLookup.GetText(14234)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14283)), StringLookup.GetText(14322)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14363)), StringLookup.GetText(14392)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(11239)), StringLookup.GetText(11292)))
            ' With mostrar_notas_credito True, the children here run 11239, 11347, 11615, 11439,
            ' 11531, while the earlier section holding the same keys orders them 11239, 11347,
            ' 11439, 11531, 11615.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(11347)), StringLookup.GetText(11390)))

            If mostrar_notas_credito Then
                nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(11615)), StringLookup.GetText(11658)))
            End If

            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(11439)), StringLookup.GetText(11484)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(11531)), StringLookup.GetText(11572)))
            ' The 15850 child comes right after the 11439 and 11531 pair and before 10487; the
            ' other branch goes straight from 11531 to 10487.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15850)), StringLookup.GetText(15865)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(10487)), StringLookup.GetText(14443)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14494)), StringLookup.GetText(14509)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14552)), StringLookup.GetText(14567)))
            ' Both extra children sit between the 14552 and 14602 entries.
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15918)), StringLookup.GetText(15957)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15998)), StringLookup.GetText(16029)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14602)), StringLookup.GetText(14651)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14708)), StringLookup.GetText(14753)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14818)), StringLookup.GetText(14857)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14894)), StringLookup.GetText(14929)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(14960)), StringLookup.GetText(14995)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(7918)), StringLookup.GetText(15026)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15041)), StringLookup.GetText(15086)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15151)), StringLookup.GetText(15194)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15257)), StringLookup.GetText(15298)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15337)), StringLookup.GetText(15380)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(15421)), StringLookup.GetText(15464)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(7256)), StringLookup.GetText(7352)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(7141)), StringLookup.GetText(15491)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(6738)), StringLookup.GetText(7440)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(7014)), StringLookup.GetText(7118)))
            nodo.Nodes.Add(CreateNode(New Permisos(StringLookup.GetText(13395), StringLookup.GetText(6713), StringLookup.GetText(5457)), StringLookup.GetText(7553)))
            trvPermisos.Nodes.Add(nodo)

        End If

        '----------------------------------------------------------------------------------------------

        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(16062)), StringLookup.GetText(16093))
        ' The last two sections are root-only and unconditional, so they always end the tree in
        ' this order. Counting top-level nodes: six after the database branch, plus the optional
        ' section, plus the six sections after it and these two, gives 14, or 15 when
        ' mostrar_notas_credito is True.
        trvPermisos.Nodes.Add(nodo)

        nodo = CreateNode(New Permisos(StringLookup.GetText(6784), StringLookup.GetText(6713), StringLookup.GetText(16136)), StringLookup.GetText(16155))
        trvPermisos.Nodes.Add(nodo)

    End Sub

End Class
