Imports Microsoft.VisualBasic.FileIO.FileSystem
''' <summary>
''' Borderless splash form that only shows "Configurando ..." while Timer1 counts down. Timer1 is
''' enabled from creation with a 5000 ms interval, so all the work starts about five seconds after
''' the form is built.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Left empty, so the form is shown and nothing else happens at load; every file change waits
    ''' for the first Timer1 tick, which leaves time for the splash text to be drawn before any
    ''' copying starts.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Runs once. The statement after the last branch is End, which stops the whole process right
    ''' after the chosen program is launched, without waiting for it and without raising the form's
    ''' closing events. If none of the databases below is present, nothing is copied or launched and
    ''' the process still ends.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Every branch follows the same scheme, described here once for PPrincipal. With no
        ' PPrincipal_32.exe present, PPrincipal.exe is taken to be the 32-bit build and is swapped
        ' for PPrincipal_64.exe. With PPrincipal_32.exe present, the swap has already happened,
        ' and PPrincipal.exe is left alone unless Inicio.txt asks to go back.
        If System.IO.File.Exists(Application.StartupPath & "\" & "Peluqueria.accdb") = True Then
            ' The _32 copy also serves as the marker that the 64-bit build is currently in place
            ' under the main name.
            If System.IO.File.Exists(Application.StartupPath & "\" & "PPrincipal_32.exe") = True Then
                ' Inicio.txt is the request to run the 32-bit build. Without it, a folder that is
                ' already swapped is launched as it is.
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    ' The request file is removed before the swap, so a request is honoured once.
                    ' If a later step throws, the file is already gone and the request is not
                    ' repeated on the next start.
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    ' File.Copy without an overwrite argument throws when the target exists, so
                    ' the main name has to be freed before the 32-bit build is copied onto it.
                    System.IO.File.Delete(Application.StartupPath & "\" & "PPrincipal.exe")
                    ' If this copy throws, Inicio.txt and the old PPrincipal.exe are already gone
                    ' while PPrincipal_32.exe remains, since its removal comes next; the 32-bit
                    ' build survives under the _32 name, the folder has no PPrincipal.exe, and the
                    ' Shell below is not reached.
                    System.IO.File.Copy(Application.StartupPath & "\" & "PPrincipal_32.exe", Application.StartupPath & "\" & "PPrincipal.exe")
                    ' With _32 gone the folder is back in its unswapped state, while the _64 copy
                    ' stays in place. The next start without Inicio.txt therefore takes the Else
                    ' branch and switches to the 64-bit build again, so a request covers only this
                    ' launch.
                    System.IO.File.Delete(Application.StartupPath & "\" & "PPrincipal_32.exe")
                End If
            Else
                ' The current main executable is kept as the _32 copy before it is replaced. The
                ' outer test has already shown that the _32 name is free, so this Copy cannot
                ' collide with an existing file.
                System.IO.File.Copy(Application.StartupPath & "\" & "PPrincipal.exe", Application.StartupPath & "\" & "PPrincipal_32.exe")
                ' Freed so that the next Copy, which does not overwrite, can create the main name.
                System.IO.File.Delete(Application.StartupPath & "\" & "PPrincipal.exe")
                ' Needs PPrincipal_64.exe beside the helper. By now the main name has been
                ' deleted, so if this copy throws, the folder holds only the _32 copy and the
                ' Shell below is not reached. The _64 file is copied, not moved, so it is still
                ' there for later swaps.
                System.IO.File.Copy(Application.StartupPath & "\" & "PPrincipal_64.exe", Application.StartupPath & "\" & "PPrincipal.exe")
            End If
            ' Shell returns as soon as the process is started and uses the default
            ' minimized-with-focus window style. Whichever build now carries the main name is the
            ' one that runs.
            Shell(Application.StartupPath & "\PPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Supermercado.accdb") = True Then
            ' The _32 marker here is shared by every database that uses the plain Principal names,
            ' so the swap state belongs to the folder, not to one database.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                ' This test is only reached in a folder that is already swapped. In an unswapped
                ' folder it is never reached, Inicio.txt stays where it is, and it is acted on at
                ' the first start that finds Principal_32.exe.
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    ' Inicio.txt carries no database prefix, so the same file is the request for
                    ' whichever branch of the chain matches on that start, and only that branch
                    ' removes it.
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    ' File.Delete does not throw when the file is absent, so a folder that has
                    ' lost Principal.exe but still holds Principal_32.exe can be put back in order
                    ' by this step and the next copy.
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    ' The outer test found the source, and the line above freed the target, so
                    ' File.Copy's two name cases for throwing, a missing source or an existing
                    ' target, do not arise here.
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    ' After this delete, Principal.exe holds the only copy of the 32-bit build in
                    ' the folder; the next Else swap copies it out to Principal_32.exe again
                    ' before the main name is replaced.
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' Worked case: a folder with Principal.exe (32-bit), Principal_64.exe and
                ' Inicio.txt but no Principal_32.exe lands here on its first start, swaps to
                ' 64-bit and keeps Inicio.txt; the second start finds both files and swaps back,
                ' so a request placed in an unswapped folder takes effect one start late.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                ' Windows does not let an executable be deleted while its process runs, so with
                ' Principal.exe still open this throws after the _32 copy exists; the next start
                ' without Inicio.txt then sees the marker and launches the unchanged 32-bit
                ' Principal.exe.
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                ' Afterwards the folder holds Principal.exe and Principal_64.exe with the same
                ' content, and Principal_32.exe with the build that was under the main name.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            ' Shell throws FileNotFoundException for a path that does not exist, so a folder with
            ' Supermercado.accdb but no Principal.exe stops here and the End below is not reached.
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Estetica.accdb") = True Then
            ' EPrincipal names belong to this branch alone, so its swap state is kept apart from
            ' the PPrincipal and Principal files even when those sit in the same folder.
            If System.IO.File.Exists(Application.StartupPath & "\" & "EPrincipal_32.exe") = True Then
                ' With EPrincipal_32.exe present and no Inicio.txt, this whole block is skipped,
                ' and the launch below runs without any file being changed.
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    ' This removes the 64-bit build from the main name; EPrincipal_64.exe still
                    ' holds the same build, so it is not lost when the 32-bit copy goes back.
                    System.IO.File.Delete(Application.StartupPath & "\" & "EPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "EPrincipal_32.exe", Application.StartupPath & "\" & "EPrincipal.exe")
                    ' The marker is deleted last, so if either line above throws,
                    ' EPrincipal_32.exe still holds the 32-bit build and the folder still counts
                    ' as swapped on the next start.
                    System.IO.File.Delete(Application.StartupPath & "\" & "EPrincipal_32.exe")
                End If
            Else
                ' Worked case, first start of a fresh folder: EPrincipal.exe (32-bit) and
                ' EPrincipal_64.exe are present; after these three steps EPrincipal_32.exe holds
                ' the old build, EPrincipal.exe holds the 64-bit one, and EPrincipal_64.exe is
                ' unchanged.
                System.IO.File.Copy(Application.StartupPath & "\" & "EPrincipal.exe", Application.StartupPath & "\" & "EPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "EPrincipal.exe")
                ' If EPrincipal_64.exe is missing, this throws with the main name already deleted;
                ' the next start finds the _32 marker and, without Inicio.txt, goes straight to a
                ' Shell of an EPrincipal.exe that is not there.
                System.IO.File.Copy(Application.StartupPath & "\" & "EPrincipal_64.exe", Application.StartupPath & "\" & "EPrincipal.exe")
            End If
            ' The process ID that Shell returns is discarded, so the helper keeps nothing that
            ' refers to the program it started.
            Shell(Application.StartupPath & "\EPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Clinicas.accdb") = True Then
            ' Reached only when every database tested earlier is absent; the first database found
            ' in the chain decides which program is handled, and any later one present in the same
            ' folder is ignored.
            If System.IO.File.Exists(Application.StartupPath & "\" & "CPrincipal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    ' Worked case, revert: starting from CPrincipal.exe (64-bit),
                    ' CPrincipal_32.exe, CPrincipal_64.exe and Inicio.txt, the four steps leave
                    ' the program's files as CPrincipal.exe (32-bit) and CPrincipal_64.exe.
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "CPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "CPrincipal_32.exe", Application.StartupPath & "\" & "CPrincipal.exe")
                    ' Continuing that case, the next start without Inicio.txt finds no
                    ' CPrincipal_32.exe, runs the Else branch and makes CPrincipal_32.exe from the
                    ' 32-bit build just restored, so the folder is 64-bit again.
                    System.IO.File.Delete(Application.StartupPath & "\" & "CPrincipal_32.exe")
                End If
            Else
                ' The outer test has shown that CPrincipal_32.exe is absent, so the target is
                ' free; if CPrincipal.exe is missing, this first Copy throws before any file has
                ' changed.
                System.IO.File.Copy(Application.StartupPath & "\" & "CPrincipal.exe", Application.StartupPath & "\" & "CPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "CPrincipal.exe")
                ' The block ends with CPrincipal.exe and CPrincipal_64.exe alike beside the new
                ' marker, which is the state the revert steps above expect to undo.
                System.IO.File.Copy(Application.StartupPath & "\" & "CPrincipal_64.exe", Application.StartupPath & "\" & "CPrincipal.exe")
            End If
            ' Every path through this branch ends here, so a Clinicas folder has CPrincipal.exe
            ' launched on each start unless one of the file steps threw first.
            Shell(Application.StartupPath & "\CPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Spa.accdb") = True Then
            ' SPrincipal is distinct from SL_Principal, used for PAPELERIA, and from GS_Principal,
            ' used for GRATISPA, so none of these branches reads another's marker.
            If System.IO.File.Exists(Application.StartupPath & "\" & "SPrincipal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    ' In a folder holding both Spa.accdb and GRATISPA.accdb, only this branch
                    ' runs, so Inicio.txt reverts SPrincipal and leaves the GS_Principal files as
                    ' they were.
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "SPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "SPrincipal_32.exe", Application.StartupPath & "\" & "SPrincipal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "SPrincipal_32.exe")
                End If
            Else
                ' The code checks names and never file content: if SPrincipal_32.exe was removed
                ' by hand while SPrincipal.exe already held the 64-bit build, that build is copied
                ' to the _32 name here and is later restored as if it were the 32-bit one.
                System.IO.File.Copy(Application.StartupPath & "\" & "SPrincipal.exe", Application.StartupPath & "\" & "SPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "SPrincipal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "SPrincipal_64.exe", Application.StartupPath & "\" & "SPrincipal.exe")
            End If
            ' Nothing waits for SPrincipal.exe to start, so the copies above must already be
            ' complete; they are, because each File call returns only after its work is done or
            ' throws.
            Shell(Application.StartupPath & "\SPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Perfumeria.accdb") = True Then
            ' DPrincipal serves Perfumeria.accdb, while TpvPerfumeria.accdb and
            ' GRATIPERFUMERIA.accdb further down use Principal and GD_Principal, so the whole
            ' database name, not a shared word in it, picks the files.
            If System.IO.File.Exists(Application.StartupPath & "\" & "DPrincipal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "DPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "DPrincipal_32.exe", Application.StartupPath & "\" & "DPrincipal.exe")
                    ' Removing the marker is what turns the next plain start back to 64-bit; with
                    ' the marker still present, every later start without Inicio.txt would keep
                    ' launching the 32-bit build.
                    System.IO.File.Delete(Application.StartupPath & "\" & "DPrincipal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "DPrincipal.exe", Application.StartupPath & "\" & "DPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "DPrincipal.exe")
                ' No statement in this method writes a _64 file; DPrincipal_64.exe is only ever
                ' read, so its content is whatever was placed beside the helper.
                System.IO.File.Copy(Application.StartupPath & "\" & "DPrincipal_64.exe", Application.StartupPath & "\" & "DPrincipal.exe")
            End If
            ' Reached after a swap, a revert or no change at all; the three cases differ only in
            ' which build DPrincipal.exe now holds.
            Shell(Application.StartupPath & "\DPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Tallacolor.accdb") = True Then
            ' MPrincipal is this branch's prefix; GM_Principal and GMA_Principal further down are
            ' separate names and never serve as its marker.
            If System.IO.File.Exists(Application.StartupPath & "\" & "MPrincipal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    ' The four revert steps run in a fixed order (request, main name, copy back,
                    ' marker), and each assumes the one before it finished, since a failing File
                    ' call throws and stops the method.
                    System.IO.File.Delete(Application.StartupPath & "\" & "MPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "MPrincipal_32.exe", Application.StartupPath & "\" & "MPrincipal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "MPrincipal_32.exe")
                End If
            Else
                ' This branch assumes MPrincipal.exe is present; with MPrincipal_64.exe alone and
                ' no main name, this first Copy throws and the folder is left unchanged.
                System.IO.File.Copy(Application.StartupPath & "\" & "MPrincipal.exe", Application.StartupPath & "\" & "MPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "MPrincipal.exe")
                ' After this line MPrincipal.exe and MPrincipal_64.exe have the same content, and
                ' a start without Inicio.txt then launches it with no copying at all.
                System.IO.File.Copy(Application.StartupPath & "\" & "MPrincipal_64.exe", Application.StartupPath & "\" & "MPrincipal.exe")
            End If
            Shell(Application.StartupPath & "\MPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Zapateria.accdb") = True Then
            ' ZPrincipal names; TpvZapateria.accdb and GRATIZAPATERIA.accdb below use Principal
            ' and GZ_Principal instead, so this branch never touches those files.
            If System.IO.File.Exists(Application.StartupPath & "\" & "ZPrincipal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "ZPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "ZPrincipal_32.exe", Application.StartupPath & "\" & "ZPrincipal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "ZPrincipal_32.exe")
                End If
            Else
                ' The order is back up, free, replace, because deleting ZPrincipal.exe before this
                ' copy would destroy the 32-bit build before it had been saved under another name.
                System.IO.File.Copy(Application.StartupPath & "\" & "ZPrincipal.exe", Application.StartupPath & "\" & "ZPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "ZPrincipal.exe")
                ' If ZPrincipal_64.exe is absent, the folder is left with ZPrincipal_32.exe alone
                ' for this program; a later start with Inicio.txt restores the 32-bit build from
                ' it through the revert steps, since deleting the missing main name does not
                ' throw.
                System.IO.File.Copy(Application.StartupPath & "\" & "ZPrincipal_64.exe", Application.StartupPath & "\" & "ZPrincipal.exe")
            End If
            Shell(Application.StartupPath & "\ZPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Joyeria.accdb") = True Then
            ' Joyeria reaches this branch only when no database tested earlier is present. In a
            ' folder that also holds Supermercado.accdb, the earlier branch runs instead, and it
            ' touches the same files.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                ' A revert here rewrites the same Principal.exe that Supermercado.accdb and the
                ' other databases with plain Principal names launch.
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' When this block runs for Joyeria, it also counts as the swap for every other
                ' database that uses the Principal names in this folder.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "Panaderia.accdb") = True Then
            ' Worked case: a folder swapped on an earlier start under another plain-named
            ' database, such as Supermercado.accdb, already has Principal_32.exe, so a start that
            ' now matches Panaderia.accdb only launches Principal.exe.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' When Panaderia matches, the backup made here is the same Principal_32.exe that
                ' every other plain-named branch treats as its swap marker.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "MASCOTAS.accdb") = True Then
            ' MASCOTAS.accdb, TPVMASCOTAS.accdb and GRATIMASCOTAS.accdb are separate names tested
            ' in that order; each test matches only its own database, and the first two share the
            ' Principal files while the third uses GMA_Principal.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            ' The Shell path is built the same way for every plain-named branch, so all of them
            ' start the one Principal.exe in the helper's folder.
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "PAPELERIA.accdb") = True Then
            ' The suffixes are added after the whole base name, so the marker is
            ' SL_Principal_32.exe and the 64-bit source is SL_Principal_64.exe, in the same folder
            ' as everything else.
            If System.IO.File.Exists(Application.StartupPath & "\" & "SL_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "SL_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "SL_Principal_32.exe", Application.StartupPath & "\" & "SL_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "SL_Principal_32.exe")
                End If
            Else
                ' Worked case: SL_Principal.exe and SL_Principal_64.exe are present with no
                ' SL_Principal_32.exe; after this and the next two steps the folder holds all
                ' three names, and the same start launches the 64-bit build.
                System.IO.File.Copy(Application.StartupPath & "\" & "SL_Principal.exe", Application.StartupPath & "\" & "SL_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "SL_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "SL_Principal_64.exe", Application.StartupPath & "\" & "SL_Principal.exe")
            End If
            ' The path is built from Application.StartupPath, so SL_Principal.exe is found in the
            ' helper's own folder whatever the current directory is.
            Shell(Application.StartupPath & "\SL_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "tpvPanaderia.accdb") = True Then
            ' tpvPanaderia.accdb shares the Principal files with Panaderia.accdb; when both are
            ' present, the Panaderia branch above matches first and this test is never evaluated.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "tpv.accdb") = True Then
            ' tpv.accdb is matched as an exact file name, so databases whose names merely start
            ' with tpv never select this branch, and it touches only the TPrincipal files.
            If System.IO.File.Exists(Application.StartupPath & "\" & "TPrincipal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "TPrincipal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "TPrincipal_32.exe", Application.StartupPath & "\" & "TPrincipal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "TPrincipal_32.exe")
                End If
            Else
                ' With neither TPrincipal.exe nor TPrincipal_32.exe present, this Copy throws
                ' FileNotFoundException, nothing changes and the Shell below is not reached.
                System.IO.File.Copy(Application.StartupPath & "\" & "TPrincipal.exe", Application.StartupPath & "\" & "TPrincipal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "TPrincipal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "TPrincipal_64.exe", Application.StartupPath & "\" & "TPrincipal.exe")
            End If
            Shell(Application.StartupPath & "\TPrincipal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "TpvPerfumeria.accdb") = True Then
            ' Like the other Tpv databases here, this branch swaps the plain Principal files, so
            ' Principal_64.exe is the one 64-bit source for whichever of these databases the
            ' folder holds.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    ' As in every revert, Principal_32.exe is copied rather than renamed and is
                    ' deleted only afterwards, so for a moment both names hold the 32-bit build.
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "TpvZapateria.accdb") = True Then
            ' Reached only when Zapateria.accdb and every database before it are absent; the
            ' ZPrincipal files, even if present, are not consulted.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' If Principal.exe is absent but Principal_64.exe is present, this first Copy
                ' throws and nothing changes, so this start neither creates the marker nor puts
                ' the 64-bit build in place.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "TPVJOYERIA.accdb") = True Then
            ' TPVJOYERIA.accdb and Joyeria.accdb share every Principal name; the branch order
            ' decides which test matches, not which files are changed.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' A swap made while TPVJOYERIA.accdb is present leaves Principal_32.exe behind,
                ' and any other plain-named database later found in the folder reads it as already
                ' swapped.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "TpvPeluqueria.accdb") = True Then
            ' TpvPeluqueria uses the Principal names, while Peluqueria.accdb at the top of the
            ' chain uses PPrincipal; a folder with both takes the first branch, and Principal.exe
            ' is not touched.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "TPVESTETICA.accdb") = True Then
            ' TPVESTETICA differs from Estetica.accdb in its files: this branch swaps Principal
            ' names where that one swaps EPrincipal names.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\" & "TPVTALLACOLOR.accdb") = True Then
            ' Likewise TPVTALLACOLOR swaps Principal names, where Tallacolor.accdb uses MPrincipal
            ' and GRATITALLACOLOR uses GT_Principal.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' Principal_32.exe need not exist beforehand; the first start for TPVTALLACOLOR
                ' creates it from Principal.exe.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\TpvSupermercado.accdb") = True Then
            ' The test above puts the backslash inside the name literal instead of adding it as a
            ' separate piece; the path it builds has the same form as in the other branches.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                ' Principal_64.exe is copied each time the folder goes from unswapped to swapped,
                ' so replacing it between starts changes the 64-bit build used from the next swap
                ' on.
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\TPVMASCOTAS.accdb") = True Then
            ' No branch checks which database the present Principal.exe was built for;
            ' TPVMASCOTAS.accdb simply launches whatever the plain Principal names hold.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                    ' Once this copy succeeds, the main name is filled again before the marker is
                    ' removed on the next line.
                    System.IO.File.Copy(Application.StartupPath & "\" & "Principal_32.exe", Application.StartupPath & "\" & "Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal.exe", Application.StartupPath & "\" & "Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "Principal_64.exe", Application.StartupPath & "\" & "Principal.exe")
            End If
            Shell(Application.StartupPath & "\Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\TPVPAPELERIA.accdb") = True Then
            ' TL_Principal keeps TPVPAPELERIA apart from PAPELERIA.accdb, whose branch uses
            ' SL_Principal, so the two databases can have different swap states in one folder.
            If System.IO.File.Exists(Application.StartupPath & "\" & "TL_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "TL_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "TL_Principal_32.exe", Application.StartupPath & "\" & "TL_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "TL_Principal_32.exe")
                End If
            Else
                ' Worked case: TL_Principal.exe, TL_Principal_64.exe and Inicio.txt are present
                ' with no marker; this start swaps and keeps Inicio.txt, and the following start
                ' restores the build from TL_Principal_32.exe and deletes both the request and the
                ' marker.
                System.IO.File.Copy(Application.StartupPath & "\" & "TL_Principal.exe", Application.StartupPath & "\" & "TL_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "TL_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "TL_Principal_64.exe", Application.StartupPath & "\" & "TL_Principal.exe")
            End If
            Shell(Application.StartupPath & "\TL_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIGENERICO.accdb") = True Then
            ' Each GRATI database name below maps to its own prefix, so unlike the Tpv databases,
            ' none of them shares its marker with a differently named database.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GG_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GG_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GG_Principal_32.exe", Application.StartupPath & "\" & "GG_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GG_Principal_32.exe")
                End If
            Else
                ' Until GG_Principal_32.exe exists, every start for GRATIGENERICO.accdb lands in
                ' this block; once it exists, only Inicio.txt can cause another change.
                System.IO.File.Copy(Application.StartupPath & "\" & "GG_Principal.exe", Application.StartupPath & "\" & "GG_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GG_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GG_Principal_64.exe", Application.StartupPath & "\" & "GG_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GG_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIPELUQUERIA.accdb") = True Then
            ' GP_ here and GPA_ for GRATIPANADERIA are distinct: GP_Principal_32.exe and
            ' GPA_Principal_32.exe are different names, so the two swaps stay apart.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GP_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GP_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GP_Principal_32.exe", Application.StartupPath & "\" & "GP_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GP_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GP_Principal.exe", Application.StartupPath & "\" & "GP_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GP_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GP_Principal_64.exe", Application.StartupPath & "\" & "GP_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GP_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATISPA.accdb") = True Then
            ' Worked case: GS_Principal.exe, GS_Principal_32.exe and GS_Principal_64.exe are
            ' present with no Inicio.txt; the nested test finds no request, no file changes, and
            ' GS_Principal.exe is launched.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GS_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GS_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GS_Principal_32.exe", Application.StartupPath & "\" & "GS_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GS_Principal_32.exe")
                End If
            Else
                ' The three steps never overwrite: the outer test shows the _32 name is free, and
                ' the delete in between frees the main name, so no target exists when a Copy runs.
                System.IO.File.Copy(Application.StartupPath & "\" & "GS_Principal.exe", Application.StartupPath & "\" & "GS_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GS_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GS_Principal_64.exe", Application.StartupPath & "\" & "GS_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GS_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATICLINICAS.accdb") = True Then
            ' GC_Principal is used only by GRATICLINICAS.accdb; Clinicas.accdb above uses
            ' CPrincipal, so the two never read each other's marker.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GC_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GC_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GC_Principal_32.exe", Application.StartupPath & "\" & "GC_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GC_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GC_Principal.exe", Application.StartupPath & "\" & "GC_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GC_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GC_Principal_64.exe", Application.StartupPath & "\" & "GC_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GC_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIPERFUMERIA.accdb") = True Then
            ' GD_Principal is used only here; Perfumeria.accdb and TpvPerfumeria.accdb above use
            ' DPrincipal and Principal.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GD_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GD_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GD_Principal_32.exe", Application.StartupPath & "\" & "GD_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GD_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GD_Principal.exe", Application.StartupPath & "\" & "GD_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GD_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GD_Principal_64.exe", Application.StartupPath & "\" & "GD_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GD_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATISUPERMERCADO.accdb") = True Then
            ' GM_Principal is checked for GRATISUPERMERCADO.accdb, while Supermercado.accdb and
            ' TpvSupermercado.accdb share the plain Principal names.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GM_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GM_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GM_Principal_32.exe", Application.StartupPath & "\" & "GM_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GM_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GM_Principal.exe", Application.StartupPath & "\" & "GM_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GM_Principal.exe")
                ' Of the three swap steps, a failure in this last copy alone leaves the marker
                ' present and GM_Principal.exe missing; a failure in either earlier step leaves
                ' GM_Principal.exe in place.
                System.IO.File.Copy(Application.StartupPath & "\" & "GM_Principal_64.exe", Application.StartupPath & "\" & "GM_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GM_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATISUPERMERCADO.accdb") = True Then
            If System.IO.File.Exists(Application.StartupPath & "\" & "GM_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GM_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GM_Principal_32.exe", Application.StartupPath & "\" & "GM_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GM_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GM_Principal.exe", Application.StartupPath & "\" & "GM_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GM_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GM_Principal_64.exe", Application.StartupPath & "\" & "GM_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GM_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIPANADERIA.accdb") = True Then
            If System.IO.File.Exists(Application.StartupPath & "\" & "GPA_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    ' If GPA_Principal.exe is running, this delete throws after Inicio.txt is
                    ' already gone, so the request is dropped and the 64-bit build stays under the
                    ' main name.
                    System.IO.File.Delete(Application.StartupPath & "\" & "GPA_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GPA_Principal_32.exe", Application.StartupPath & "\" & "GPA_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GPA_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GPA_Principal.exe", Application.StartupPath & "\" & "GPA_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GPA_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GPA_Principal_64.exe", Application.StartupPath & "\" & "GPA_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GPA_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATITALLACOLOR.accdb") = True Then
            ' GT_Principal is used only for GRATITALLACOLOR.accdb, so its marker is independent of
            ' MPrincipal_32.exe and Principal_32.exe.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GT_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GT_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GT_Principal_32.exe", Application.StartupPath & "\" & "GT_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GT_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GT_Principal.exe", Application.StartupPath & "\" & "GT_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GT_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GT_Principal_64.exe", Application.StartupPath & "\" & "GT_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GT_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIZAPATERIA.accdb") = True Then
            ' GZ_Principal is used only for GRATIZAPATERIA.accdb; the ZPrincipal and Principal
            ' files used for Zapateria.accdb and TpvZapateria.accdb are not touched here.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GZ_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GZ_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GZ_Principal_32.exe", Application.StartupPath & "\" & "GZ_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GZ_Principal_32.exe")
                End If
            Else
                System.IO.File.Copy(Application.StartupPath & "\" & "GZ_Principal.exe", Application.StartupPath & "\" & "GZ_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GZ_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GZ_Principal_64.exe", Application.StartupPath & "\" & "GZ_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GZ_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIJOYERIA.accdb") = True Then
            ' GJ_Principal is used only for GRATIJOYERIA.accdb, while Joyeria.accdb and
            ' TPVJOYERIA.accdb share the plain Principal names.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GJ_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GJ_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GJ_Principal_32.exe", Application.StartupPath & "\" & "GJ_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GJ_Principal_32.exe")
                End If
            Else
                ' Worked case: with GRATIJOYERIA.accdb and Joyeria.accdb both present, Joyeria's
                ' branch matches earlier in the chain, so these GJ_Principal steps do not run.
                System.IO.File.Copy(Application.StartupPath & "\" & "GJ_Principal.exe", Application.StartupPath & "\" & "GJ_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GJ_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GJ_Principal_64.exe", Application.StartupPath & "\" & "GJ_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GJ_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIMASCOTAS.accdb") = True Then
            ' GMA_Principal differs from GM_Principal by its longer prefix, so
            ' GMA_Principal_32.exe never counts as the GRATISUPERMERCADO marker.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GMA_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GMA_Principal.exe")
                    System.IO.File.Copy(Application.StartupPath & "\" & "GMA_Principal_32.exe", Application.StartupPath & "\" & "GMA_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GMA_Principal_32.exe")
                End If
            Else
                ' Backs up GMA_Principal.exe; GM_Principal.exe, used for GRATISUPERMERCADO, is a
                ' different name and is never read here.
                System.IO.File.Copy(Application.StartupPath & "\" & "GMA_Principal.exe", Application.StartupPath & "\" & "GMA_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GMA_Principal.exe")
                System.IO.File.Copy(Application.StartupPath & "\" & "GMA_Principal_64.exe", Application.StartupPath & "\" & "GMA_Principal.exe")
            End If
            Shell(Application.StartupPath & "\GMA_Principal.exe")
        ElseIf System.IO.File.Exists(Application.StartupPath & "\GRATIPAPELERIA.accdb") = True Then
            ' GL_Principal is used only for GRATIPAPELERIA.accdb, while PAPELERIA.accdb and
            ' TPVPAPELERIA.accdb use SL_Principal and TL_Principal.
            If System.IO.File.Exists(Application.StartupPath & "\" & "GL_Principal_32.exe") = True Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "Inicio.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Inicio.txt")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GL_Principal.exe")
                    ' Restores the 32-bit build from the marker; GL_Principal_64.exe is not read
                    ' during a revert and stays as it was.
                    System.IO.File.Copy(Application.StartupPath & "\" & "GL_Principal_32.exe", Application.StartupPath & "\" & "GL_Principal.exe")
                    System.IO.File.Delete(Application.StartupPath & "\" & "GL_Principal_32.exe")
                End If
            Else
                ' Worked case: GL_Principal.exe (32-bit) and GL_Principal_64.exe are present with
                ' no marker; after the three steps GL_Principal_32.exe holds the 32-bit build, and
                ' the Shell below starts the 64-bit one.
                System.IO.File.Copy(Application.StartupPath & "\" & "GL_Principal.exe", Application.StartupPath & "\" & "GL_Principal_32.exe")
                System.IO.File.Delete(Application.StartupPath & "\" & "GL_Principal.exe")
                ' A missing GL_Principal_64.exe makes this throw with GL_Principal.exe already
                ' deleted and GL_Principal_32.exe kept, so neither the Shell nor End below is
                ' reached.
                System.IO.File.Copy(Application.StartupPath & "\" & "GL_Principal_64.exe", Application.StartupPath & "\" & "GL_Principal.exe")
            End If
            ' After this Shell the method reaches End at once, so the helper never waits for or
            ' watches the program it started.
            Shell(Application.StartupPath & "\GL_Principal.exe")
        End If
        End
    End Sub
End Class
