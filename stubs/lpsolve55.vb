' =====================================================================================================
' lpsolve55 - Stand-in written for this project (Calvavan).
' -----------------------------------------------------------------------------------------------------
' The lp_solve 5.5 .NET wrapper is not served by any package registry, so this class supplies only
' the members that Calvavan calls (Module1.vb, frmSolving.vb): Shared P/Invoke functions into the
' real native solver library (Debian package lp-solve: /usr/lib/lp_solve/liblpsolve55.so), the
' enumerations with just the members the program uses, and the logfunc delegate.
' Values and signatures come from /usr/include/lpsolve/lp_lib.h (liblpsolve55-dev).
'
' Finding the library: the DllImport name is "lpsolve55", which Mono probes as liblpsolve55.so.
' Debian keeps it outside the default search path, so run the program with
'     LD_LIBRARY_PATH=/usr/lib/lp_solve mono Calvavan.exe
' (its own dependencies, libcolamd and libsuitesparseconfig, are in the default path).
'
' C ABI notes:
'   lprec *      -> IntPtr (a 64-bit pointer on x86-64; callers keep it in Form1.lp1_worker).
'   MYBOOL       -> unsigned char, marshalled as UnmanagedType.U1 Boolean.
'   REAL         -> Double.   int -> Integer.   COUNTER (long long) -> Long.
'   long         -> Long. Only set_timeout / get_timeout use C long, which is 64 bits on Linux x86-64.
'   char *       -> ANSI String (UTF-8 under Mono).
'   __WINAPI     -> stdcall on Windows, nothing (cdecl) on Linux: CallingConvention.Winapi is the
'                   platform default and matches both.
' File names: the program builds them as CurDir() & "\Fichero". The native library opens them with
' fopen and does not see Mono's MONO_IOMAP, so on systems whose separator is "/" every file name is
' handed on with "\" replaced by "/".
' =====================================================================================================

Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Public Class lpsolve55

    Private Const LIB_LPSOLVE As String = "lpsolve55"

    ' =====================================================================================================
    ' ####### ENUMERACIONES (sólo los miembros que usa el programa; valores de lp_lib.h).
    ' =====================================================================================================

    ' set_scaling
    <Flags()> Public Enum lpsolve_scales As Integer
        SCALE_GEOMETRIC = 4
        SCALE_EQUILIBRATE = 64
        SCALE_INTEGERS = 128
    End Enum

    ' set_pivoting
    <Flags()> Public Enum lpsolve_piv_rules As Integer
        PRICER_DEVEX = 2
        PRICE_ADAPTIVE = 32
    End Enum

    ' set_bb_floorfirst
    Public Enum lpsolve_branch As Integer
        BRANCH_AUTOMATIC = 2
    End Enum

    ' set_bb_rule
    <Flags()> Public Enum lpsolve_BBstrategies As Integer
        NODE_PSEUDONONINTSELECT = 5
        NODE_GREEDYMODE = 32
        NODE_DYNAMICMODE = 1024
        NODE_RCOSTFIXING = 16384
    End Enum

    ' set_improve
    <Flags()> Public Enum lpsolve_improves As Integer
        IMPROVE_DEFAULT = 6                 ' IMPROVE_DUALFEAS + IMPROVE_THETAGAP
    End Enum

    ' set_simplextype
    Public Enum lpsolve_simplextypes As Integer
        SIMPLEX_DUAL_PRIMAL = 6             ' SIMPLEX_Phase1_DUAL + SIMPLEX_Phase2_PRIMAL
    End Enum

    ' set_basiscrash
    Public Enum lpsolve_basiscrash As Integer
        CRASH_NOTHING = 0                   ' CRASH_NONE in lp_lib.h
    End Enum

    ' set_anti_degen
    <Flags()> Public Enum lpsolve_anti_degen As Integer
        ANTIDEGEN_FIXEDVARS = 1
        ANTIDEGEN_STALLING = 4
        ANTIDEGEN_INFEASIBLE = 32
    End Enum

    ' Only the type of the message argument of Module1.Solver_lpsolve_msgfunc; the program reads no
    ' member, and Visual Basic needs at least one.
    <Flags()> Public Enum lpsolve_msgmask As Integer
        MSG_NONE = 0
    End Enum

    ' =====================================================================================================
    ' ####### CALLBACK DEL LOG:  void lphandlestr_func(lprec *lp, void *userhandle, char *buf)
    ' =====================================================================================================
    <UnmanagedFunctionPointer(CallingConvention.Winapi, CharSet:=CharSet.Ansi)>
    Public Delegate Sub logfunc(ByVal lp As IntPtr, ByVal userhandle As IntPtr, ByVal buf As String)

    ' The native library keeps only a function pointer, so the delegate registered for each model is
    ' kept here until the model is deleted; otherwise the garbage collector could free it while solve
    ' is still calling it.
    Private Shared ReadOnly LogfuncsVivas As New Dictionary(Of IntPtr, logfunc)

    ' =====================================================================================================
    ' ####### CREACION / LECTURA / ESCRITURA / BORRADO DEL MODELO.
    ' =====================================================================================================

    ' Returns IntPtr.Zero when the file cannot be read.
    Public Shared Function read_LP(ByVal filename As String, ByVal verbose As Integer, ByVal lp_name As String) As IntPtr
        Return native_read_LP(RutaNativa(filename), verbose, lp_name)
    End Function

    Public Shared Function write_lp(ByVal lp As IntPtr, ByVal filename As String) As Boolean
        Return native_write_lp(lp, RutaNativa(filename))
    End Function

    Public Shared Function write_mps(ByVal lp As IntPtr, ByVal filename As String) As Boolean
        Return native_write_mps(lp, RutaNativa(filename))
    End Function

    ' Nothing sends the output back to stdout.
    Public Shared Function set_outputfile(ByVal lp As IntPtr, ByVal filename As String) As Boolean
        Return native_set_outputfile(lp, RutaNativa(filename))
    End Function

    Public Shared Sub delete_lp(ByVal lp As IntPtr)
        native_delete_lp(lp)
        SyncLock LogfuncsVivas
            LogfuncsVivas.Remove(lp)
        End SyncLock
    End Sub

    <DllImport(LIB_LPSOLVE, EntryPoint:="read_LP", CharSet:=CharSet.Ansi, BestFitMapping:=False)>
    Private Shared Function native_read_LP(ByVal filename As String, ByVal verbose As Integer, ByVal lp_name As String) As IntPtr
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="write_lp", CharSet:=CharSet.Ansi, BestFitMapping:=False)>
    Private Shared Function native_write_lp(ByVal lp As IntPtr, ByVal filename As String) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="write_mps", CharSet:=CharSet.Ansi, BestFitMapping:=False)>
    Private Shared Function native_write_mps(ByVal lp As IntPtr, ByVal filename As String) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="set_outputfile", CharSet:=CharSet.Ansi, BestFitMapping:=False)>
    Private Shared Function native_set_outputfile(ByVal lp As IntPtr, ByVal filename As String) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="delete_lp")>
    Private Shared Sub native_delete_lp(ByVal lp As IntPtr)
    End Sub

    ' =====================================================================================================
    ' ####### PARAMETROS DEL SOLVER.
    ' =====================================================================================================

    ' sectimeout is a C long: 64 bits on Linux x86-64.
    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_timeout(ByVal lp As IntPtr, ByVal sectimeout As Long)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_timeout(ByVal lp As IntPtr) As Long
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_scaling(ByVal lp As IntPtr, ByVal scalemode As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_scalelimit(ByVal lp As IntPtr, ByVal scalelimit As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_pivoting(ByVal lp As IntPtr, ByVal piv_rule As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_maxpivot(ByVal lp As IntPtr, ByVal max_num_inv As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_bb_floorfirst(ByVal lp As IntPtr, ByVal bb_floorfirst As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_bb_depthlimit(ByVal lp As IntPtr, ByVal bb_maxlevel As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_bb_rule(ByVal lp As IntPtr, ByVal bb_rule As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_improve(ByVal lp As IntPtr, ByVal improve As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_simplextype(ByVal lp As IntPtr, ByVal simplextype As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_basiscrash(ByVal lp As IntPtr, ByVal mode As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_negrange(ByVal lp As IntPtr, ByVal negrange As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_break_at_value(ByVal lp As IntPtr, ByVal break_at_value As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_solutionlimit(ByVal lp As IntPtr, ByVal limit As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_infinite(ByVal lp As IntPtr, ByVal infinite As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_epsb(ByVal lp As IntPtr, ByVal epsb As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_epsd(ByVal lp As IntPtr, ByVal epsd As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_epsel(ByVal lp As IntPtr, ByVal epsel As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_epsint(ByVal lp As IntPtr, ByVal epsint As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_epsperturb(ByVal lp As IntPtr, ByVal epsperturb As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_epspivot(ByVal lp As IntPtr, ByVal epspivot As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_anti_degen(ByVal lp As IntPtr, ByVal anti_degen As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_mip_gap(ByVal lp As IntPtr, <MarshalAs(UnmanagedType.U1)> ByVal absolute As Boolean, ByVal mip_gap As Double)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_break_at_first(ByVal lp As IntPtr, <MarshalAs(UnmanagedType.U1)> ByVal break_at_first As Boolean)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub set_verbose(ByVal lp As IntPtr, ByVal verbose As Integer)
    End Sub

    ' Registers newlog for this model (Nothing removes it) and keeps the delegate alive until
    ' delete_lp. The callback runs on the thread that calls solve.
    Public Shared Sub put_logfunc(ByVal lp As IntPtr, ByVal newlog As logfunc, ByVal loghandle As IntPtr)
        SyncLock LogfuncsVivas
            If newlog Is Nothing Then
                LogfuncsVivas.Remove(lp)
            Else
                LogfuncsVivas(lp) = newlog
            End If
        End SyncLock
        native_put_logfunc(lp, newlog, loghandle)
    End Sub

    <DllImport(LIB_LPSOLVE, EntryPoint:="put_logfunc")>
    Private Shared Sub native_put_logfunc(ByVal lp As IntPtr, ByVal newlog As logfunc, ByVal loghandle As IntPtr)
    End Sub

    ' =====================================================================================================
    ' ####### RESOLUCION Y ESTADO.
    ' =====================================================================================================

    ' Returns the lp_solve code (0 OPTIMAL, 1 SUBOPTIMAL, 2 INFEASIBLE, 7 TIMEOUT, -2 NOMEMORY, ...).
    <DllImport(LIB_LPSOLVE)>
    Public Shared Function solve(ByVal lp As IntPtr) As Integer
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function time_elapsed(ByVal lp As IntPtr) As Double
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function is_maxim(ByVal lp As IntPtr) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_total_iter(ByVal lp As IntPtr) As Long
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_total_nodes(ByVal lp As IntPtr) As Long
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_working_objective(ByVal lp As IntPtr) As Double
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_status(ByVal lp As IntPtr) As Integer
    End Function

    ' The native function returns a pointer to a string owned by the library. It is copied here and
    ' never freed (a String return type would make the marshaller free it).
    Public Shared Function get_statustext(ByVal lp As IntPtr, ByVal statuscode As Integer) As String
        Dim Texto As IntPtr = native_get_statustext(lp, statuscode)
        If Texto = IntPtr.Zero Then Return ""
        Return Marshal.PtrToStringAnsi(Texto)
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="get_statustext")>
    Private Shared Function native_get_statustext(ByVal lp As IntPtr, ByVal statuscode As Integer) As IntPtr
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_Ncolumns(ByVal lp As IntPtr) As Integer
    End Function

    <DllImport(LIB_LPSOLVE)>
    Public Shared Function get_Nrows(ByVal lp As IntPtr) As Integer
    End Function

    ' =====================================================================================================
    ' ####### RESULTADOS.
    ' =====================================================================================================

    ' Same layout as the C function: columns from index 0. var must hold Ncolumns elements.
    Public Shared Function get_variables(ByVal lp As IntPtr, ByVal var() As Double) As Boolean
        If var Is Nothing OrElse var.Length < get_Ncolumns(lp) Then Return False
        Return native_get_variables(lp, var)
    End Function

    ' Same layout as the C function: rows from index 0. constr must hold Nrows elements.
    Public Shared Function get_constraints(ByVal lp As IntPtr, ByVal constr() As Double) As Boolean
        If constr Is Nothing OrElse constr.Length < get_Nrows(lp) Then Return False
        Return native_get_constraints(lp, constr)
    End Function

    ' Same layout as the C function: duals(0) unused, rows at 1..Nrows, then columns. duals must hold
    ' 1 + Nrows + Ncolumns elements.
    Public Shared Function get_dual_solution(ByVal lp As IntPtr, ByVal duals() As Double) As Boolean
        If duals Is Nothing OrElse duals.Length < 1 + get_Nrows(lp) + get_Ncolumns(lp) Then Return False
        Return native_get_dual_solution(lp, duals)
    End Function

    ' Same layout as the C function: rows then columns from index 0. Each array must hold
    ' Nrows + Ncolumns elements.
    Public Shared Function get_sensitivity_rhs(ByVal lp As IntPtr, ByVal duals() As Double, ByVal dualsfrom() As Double, ByVal dualstill() As Double) As Boolean
        Dim Total As Integer = get_Nrows(lp) + get_Ncolumns(lp)
        If duals Is Nothing OrElse duals.Length < Total Then Return False
        If dualsfrom Is Nothing OrElse dualsfrom.Length < Total Then Return False
        If dualstill Is Nothing OrElse dualstill.Length < Total Then Return False
        Return native_get_sensitivity_rhs(lp, duals, dualsfrom, dualstill)
    End Function

    ' Same layout as the C function: columns from index 0. Each array must hold Ncolumns elements.
    Public Shared Function get_sensitivity_obj(ByVal lp As IntPtr, ByVal objfrom() As Double, ByVal objtill() As Double) As Boolean
        Dim Total As Integer = get_Ncolumns(lp)
        If objfrom Is Nothing OrElse objfrom.Length < Total Then Return False
        If objtill Is Nothing OrElse objtill.Length < Total Then Return False
        Return native_get_sensitivity_obj(lp, objfrom, objtill)
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="get_variables")>
    Private Shared Function native_get_variables(ByVal lp As IntPtr, <[In](), Out()> ByVal var() As Double) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="get_constraints")>
    Private Shared Function native_get_constraints(ByVal lp As IntPtr, <[In](), Out()> ByVal constr() As Double) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="get_dual_solution")>
    Private Shared Function native_get_dual_solution(ByVal lp As IntPtr, <[In](), Out()> ByVal rc() As Double) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="get_sensitivity_rhs")>
    Private Shared Function native_get_sensitivity_rhs(ByVal lp As IntPtr, <[In](), Out()> ByVal duals() As Double, <[In](), Out()> ByVal dualsfrom() As Double, <[In](), Out()> ByVal dualstill() As Double) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport(LIB_LPSOLVE, EntryPoint:="get_sensitivity_obj")>
    Private Shared Function native_get_sensitivity_obj(ByVal lp As IntPtr, <[In](), Out()> ByVal objfrom() As Double, <[In](), Out()> ByVal objtill() As Double) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    ' =====================================================================================================
    ' ####### INFORMES (al fichero fijado con set_outputfile).
    ' =====================================================================================================

    <DllImport(LIB_LPSOLVE, CharSet:=CharSet.Ansi, BestFitMapping:=False)>
    Public Shared Sub print_str(ByVal lp As IntPtr, ByVal str As String)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub print_objective(ByVal lp As IntPtr)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub print_solution(ByVal lp As IntPtr, ByVal columns As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub print_constraints(ByVal lp As IntPtr, ByVal columns As Integer)
    End Sub

    <DllImport(LIB_LPSOLVE)>
    Public Shared Sub print_duals(ByVal lp As IntPtr)
    End Sub

    ' =====================================================================================================
    ' ####### AUXILIARES.
    ' =====================================================================================================

    ' "C:\dir\f.lp" stays as it is on Windows; where the separator is "/" the backslashes the program
    ' writes become "/", so CurDir() & "\f.lp" names f.lp inside CurDir().
    Private Shared Function RutaNativa(ByVal Fichero As String) As String
        If Fichero Is Nothing Then Return Nothing
        If Path.DirectorySeparatorChar = "\"c Then Return Fichero
        Return Fichero.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

End Class
