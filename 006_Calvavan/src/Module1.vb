Imports Microsoft.Win32
Imports System.IO

''' <summary>
''' State here is shared by the UI thread and the solver thread. HiloSolver runs IniciaSolver while
''' the caller polls the same lp1_worker handle.
''' </summary>
Module Module1

    ''' <summary>
    ''' Resized to Ncolumns + 1 after each solve. Only indexes 1..Ncolumns are filled, and index 0
    ''' stays 0.
    ''' </summary>
    Public SolucionModeloLP() As Double         ' Variables de Solución del Solver.
    ''' <summary>
    ''' Printed in the report header in whole seconds.
    ''' </summary>
    Public TiempoModelado As Long               ' Segundos que ha durado formular el modelo a resolver.

    ''' <summary>
    ''' The progress loop polls this thread through IsAlive and ends when the thread finishes.
    ''' </summary>
    Public HiloSolver As System.Threading.Thread = Nothing      ' Solver.
    Public HiloLogSolver As System.Threading.Thread = Nothing   ' Registro del proceso de Solving.

    Public lpsolve As lpsolve55 = Nothing       ' Solver.

    ' *************************************************************************************************************
    ' *************************************************************************************************************
    ' *************************************************************************************************************

    Public Sub TraduceCalvavanLP_Results()

        ' Reads the raw report written by ResuelveFichero_CalvavanLP, stores the Spanish text on
        ' Form1, writes it as CalvavanLP_results_es.txt and then deletes the original. If the read
        ' fails, the text stays empty, and an empty translation is stored and written.
        Dim TextoATraducir As String = ""
        ' Leemos el fichero original en una String.
        LeeFicheroTexto(CurDir() & "\CalvavanLP_results.txt", TextoATraducir)
        ' Lo pasamos a Español.
        Dim TextoTraducido As String = Traduce(TextoATraducir)
        ' Salvamos un fichero en Español.
        Form1.txtResultadosAlgoritmo = ""
        Form1.txtResultadosAlgoritmo = TextoTraducido
        ' EscribeFicheroTexto truncates first, so this file holds only the latest translation.
        EscribeFicheroTexto(CurDir() & "\CalvavanLP_results_es.txt", TextoTraducido)
        ' Borramos el fichero original.
        Kill(CurDir() & "\CalvavanLP_results.txt")

    End Sub

    ' *************************************************************************************************************

    ' =====================================================================================================
    ' ####### INICIALIZACION DE LAS VARIABLES DE CONTROL DEL SOLUCIONADOR DEL MODELO MATEMATICO (SOLVER).
    ' =====================================================================================================
    Public Sub IniciaVentanaSolving()

        ' Preparar al entorno para las operaciones con el Solver.
        Form1.StopSolving = False                                         ' Inicializamos la Bandera de Control
        ' Together with StopSolving cleared above, this resets state left by a previous run. It
        ' must run before the progress loop, which is skipped entirely if StopSolving is already
        ' True.
        Form1.TextoLogSolving = ""                                        ' Y el Texto del Log del Solver.
        Form1.VentanaSolving.btnSolving.Checked = True                    ' Solving
        Form1.VentanaSolving.btnStopSolving.Checked = False               ' NO Stop Solving
        Form1.VentanaSolving.btnSolving.Enabled = True                    ' Solving
        Form1.VentanaSolving.btnStopSolving.Enabled = True                ' Stop Solving
        Form1.VentanaSolving.tbPrioridadHiloSolver.Value = 2              ' Prioridad L/M/H
        Form1.VentanaSolving.Cursor = Cursors.AppStarting                 ' Puntero de Trabajo
        Form1.VentanaSolving.StartPosition = FormStartPosition.CenterScreen
        ' Lets the window and button states repaint before the caller goes on to the blocking read
        ' of the model.
        Application.DoEvents()

    End Sub

    ' =====================================================================================================
    ' ####### FINALIZACION DE LAS VARIABLES DE CONTROL DEL SOLUCIONADOR DEL MODELO MATEMATICO (SOLVER).
    ' =====================================================================================================
    Public Sub FinalizaVentanaSolving()

        ' Preparar al entorno para finalizar las operaciones con el Solver.
        Form1.VentanaSolving.Cursor = Cursors.Default                     ' Puntero Normal
        ' Only hides the window. The caller has already deleted the model handle before this runs.
        Form1.VentanaSolving.Visible = False                              ' Ventana de Solving no visible

    End Sub

    ' =====================================================================================================
    ' ####### RUTINA PRINCIPAL DE LECTURA, SOLUCION Y GENERACION DE INFORMES A PARTIR DE UN FICHERO GRAFOSLP.
    ' =====================================================================================================
    Public Sub ResuelveFichero_CalvavanLP(ByVal TrayectoriaFichero As String, ByVal TituloProblema As String)

        Dim ObjetivoLimite As Single
        Dim ValorFuncionObjetivo As Single
        Dim sensitivity_obj_from() As Double
        Dim sensitivity_obj_till() As Double
        Dim values() As Double
        Dim dualsolution() As Double
        Dim constraints() As Double = New Double(0) {}
        Dim TiempoEmpleado As Long
        Dim TiempoInicio As Date
        Dim iCol As Long
        Dim PorcentajeTiempo As Single


        Call IniciaVentanaSolving()

        ' 1 - Read and solve the model
        Form1.lp1_worker = lpsolve55.read_LP(TrayectoriaFichero, 0, TituloProblema)

        ' A zero handle means the model could not be read. Every later lpsolve55 call needs a
        ' valid handle, so the method returns before the window is shown or the thread is started.
        If Form1.lp1_worker = 0 Then
            MsgBox("Ha fallado la operación de lectura del modelo del problema:" & ControlChars.NewLine & TrayectoriaFichero, MsgBoxStyle.Exclamation, "Calvavan - Excepción del Solver")
            Exit Sub
        End If

        ' 2 - Asignamos el tiempo máximo de Resolución con el Solver lpsolve55
        ' ---------------------------------------------------------------------
        ' 0 -> while (isinterrupt == 0)
        ' > 0 -> do ... until (1) or until (time > timeout)
        ' < 0 and (-TIME)isinterrupt(0) -> timeout at -TIME and return -1
        ' if timeout == 0 then no timeout
        lpsolve55.set_timeout(Form1.lp1_worker, Form1.CFGSolver_lpsolve_timeout)
        Call IniciaLogSolver()

        ' Dumping the model out to mps and lp formats
        lpsolve55.write_mps(Form1.lp1_worker, CurDir() & "\CalvavanLP~.mps")
        ' Both dumps use fixed names in the current directory, so each run overwrites the previous
        ' files.
        lpsolve55.write_lp(Form1.lp1_worker, CurDir() & "\CalvavanLP~.lp")

        ' Asignamos Variables de Control con el fin de poder tener un control medio del tiempo de procesamiento en el dibujo de la ventana de Solving.
        TiempoInicio = Now
        Form1.VentanaSolving.Visible = True
        Form1.VentanaSolving.txtLogSolving.Visible = True
        Form1.VentanaSolving.txtLogSolving.Text = ""
        Form1.VentanaSolving.StatusBar1.Items.Item(0).Text = "lp_solve 5.5.2.0"

        Form1.VentanaSolving.btn1aFactible.Checked = False

        ' frmSolving gets the same start time that is later used to compute the process time
        ' written to the report.
        frmSolving.TiempoInicio = TiempoInicio

        ' Definidas con el Asistente del Solver.
        lpsolve55.set_scaling(Form1.lp1_worker, lpsolve55.lpsolve_scales.SCALE_GEOMETRIC)                  ' Geometric equilibration
        ' set_scaling sets the whole scaling mode, so this value, not the geometric one above, is
        ' in force when solve runs.
        lpsolve55.set_scaling(Form1.lp1_worker, lpsolve55.lpsolve_scales.SCALE_EQUILIBRATE Or CInt(lpsolve55.lpsolve_scales.SCALE_INTEGERS)) ' Equilibrate and Integers
        lpsolve55.set_scalelimit(Form1.lp1_worker, 5)
        lpsolve55.set_pivoting(Form1.lp1_worker, lpsolve55.lpsolve_piv_rules.PRICER_DEVEX Or lpsolve55.lpsolve_piv_rules.PRICE_ADAPTIVE) ' Devex + Adaptive
        ' The basis is refactorized after at most 250 pivots.
        lpsolve55.set_maxpivot(Form1.lp1_worker, 250)
        lpsolve55.set_bb_floorfirst(Form1.lp1_worker, lpsolve55.lpsolve_branch.BRANCH_AUTOMATIC)      ' Automatic selection (at specified depth)
        ' A negative limit is taken as relative rather than as a fixed depth. -50 is the library
        ' default.
        lpsolve55.set_bb_depthlimit(Form1.lp1_worker, -50)                                  ' BB at every 50 levels
        lpsolve55.set_bb_rule(Form1.lp1_worker, lpsolve55.lpsolve_BBstrategies.NODE_PSEUDONONINTSELECT Or lpsolve55.lpsolve_BBstrategies.NODE_GREEDYMODE Or _
                                          lpsolve55.lpsolve_BBstrategies.NODE_DYNAMICMODE Or lpsolve55.lpsolve_BBstrategies.NODE_RCOSTFIXING)
        lpsolve55.set_improve(Form1.lp1_worker, lpsolve55.lpsolve_improves.IMPROVE_DEFAULT)
        lpsolve55.set_simplextype(Form1.lp1_worker, lpsolve55.lpsolve_simplextypes.SIMPLEX_DUAL_PRIMAL)     ' Dual Primal
        lpsolve55.set_basiscrash(Form1.lp1_worker, lpsolve55.lpsolve_basiscrash.CRASH_NOTHING)        ' No crash basis
        lpsolve55.set_negrange(Form1.lp1_worker, -1000000)                                  ' Default value
        lpsolve55.set_break_at_value(Form1.lp1_worker, -1.0E+30)                            ' Default value
        lpsolve55.set_solutionlimit(Form1.lp1_worker, 1)                                    ' Single solution limit
        lpsolve55.set_infinite(Form1.lp1_worker, 1.0E+30)                                        ' Default value
        lpsolve55.set_epsb(Form1.lp1_worker, 0.0000000001)                                        ' Matrix Zero (B)
        lpsolve55.set_epsd(Form1.lp1_worker, 0.000000001)                                       ' Matrix Zero (D)
        lpsolve55.set_epsel(Form1.lp1_worker, 0.000000000001)                                      ' Matrix Zero (V)
        lpsolve55.set_epsint(Form1.lp1_worker, 0.0000001)                                    ' Matrix Zero (int)
        lpsolve55.set_epsperturb(Form1.lp1_worker, 0.00001)                                      ' Matrix Zero (perturb)
        lpsolve55.set_epspivot(Form1.lp1_worker, 0.0000002)                                      ' Matrix Zero (pivot)
        lpsolve55.set_anti_degen(Form1.lp1_worker, lpsolve55.lpsolve_anti_degen.ANTIDEGEN_STALLING Or lpsolve55.lpsolve_anti_degen.ANTIDEGEN_INFEASIBLE Or _
                                          lpsolve55.lpsolve_anti_degen.ANTIDEGEN_FIXEDVARS)
        ' True selects the absolute gap, so branch and bound may stop once the best solution is
        ' within 1e-7 of the bound.
        lpsolve55.set_mip_gap(Form1.lp1_worker, True, 0.0000001)

        If Form1.VentanaSolving.btn1aFactible.Checked Then
            lpsolve55.set_break_at_first(Form1.lp1_worker, True)
        End If

        ' Gestión de la Barra de Progreso del Solver.
        Form1.VentanaSolving.pgbTiempo.Visible = True
        ' A Maximum of 100 makes Value a percentage, as computed in the loop below.
        Form1.VentanaSolving.pgbTiempo.Maximum = 100
        Form1.VentanaSolving.pgbTiempo.Minimum = 0
        Form1.VentanaSolving.pgbTiempo.Value = 0

        Form1.VentanaSolving.tbPrioridadHiloSolver.Value = 2
        Form1.VentanaSolving.Refresh()
        Application.DoEvents()

        ' =============================================================
        ' Arrancamos el Hilo del Solver.
        ' =============================================================

        HiloSolver = New System.Threading.Thread(AddressOf IniciaSolver)
        HiloSolver.Priority = Threading.ThreadPriority.Normal
        ' From here the model handle is used from two threads. solve runs on HiloSolver while the
        ' loop below queries elapsed time, iterations and nodes on the same handle.
        HiloSolver.Start()

        ' =================================================================================================
        ' Mostramos el progreso del solver al usuario.
        While Form1.StopSolving = False

            ' Rutina de formateado de la informacion a mostrar.
            ' Rutina de actualización de barras de progreso.
            ' ---------------------------------------------------------------
            ' El problema con el Tiempo puede ser la mayor prioridad del hilo
            ' que está dedicado a atender al solver y por este motivo, el
            ' hilo que está pintando, no le corresponde tiempo para pintar.
            ' ---------------------------------------------------------------
            Form1.VentanaSolving.lblTiempo.Text = Int((lpsolve55.time_elapsed(Form1.lp1_worker))).ToString

            ' A timeout of 0 means no limit, so there is no total to take a percentage of and the
            ' bar is hidden.
            If Form1.CFGSolver_lpsolve_timeout = 0 Then
                ' _______________________________________________________
                ' El valor del tiempo se ha configurado a no limitado.
                Form1.VentanaSolving.pgbTiempo.Visible = False
                Form1.VentanaSolving.lblTiempoLimite.Text = "sin tiempo límite"
            Else
                ' _______________________________________________________
                ' El valor del tiempo se ha configurado a si limitado.
                Form1.VentanaSolving.pgbTiempo.Style = ProgressBarStyle.Blocks
                Form1.VentanaSolving.lblTiempoLimite.Text = lpsolve55.get_timeout(Form1.lp1_worker).ToString
                ' Si el tiempo empleado en el solver es menor que el límite actualizamos la barra de progreso, en caso contrario, no la alcanzará.
                If lpsolve55.time_elapsed(Form1.lp1_worker) >= 0 And lpsolve55.time_elapsed(Form1.lp1_worker) <= lpsolve55.get_timeout(Form1.lp1_worker) Then
                    ' Worked example: 30 seconds elapsed of a 120-second timeout gives 25. The
                    ' range test above keeps Value within 0..100, since ProgressBar throws for
                    ' values outside Minimum..Maximum.
                    PorcentajeTiempo = CSng(100 * (lpsolve55.time_elapsed(Form1.lp1_worker) / lpsolve55.get_timeout(Form1.lp1_worker)))
                    Form1.VentanaSolving.pgbTiempo.Value = CInt(PorcentajeTiempo)
                End If

            End If

            ' Escribimos el tipo de cálculo que se está realizando y la función objetivo que se está calculando.
            If lpsolve55.is_maxim(Form1.lp1_worker) Then
                Form1.VentanaSolving.Text = "Calvavan - Calculando máximo de la función objetivo..."
            Else
                Form1.VentanaSolving.Text = "Calvavan - Calculando mínimo de la función objetivo..."
            End If

            Form1.VentanaSolving.lblIteraciones.Text = "Iteraciones = " & lpsolve55.get_total_iter(Form1.lp1_worker).ToString
            Form1.VentanaSolving.lblNodos.Text = "Nodos = " & lpsolve55.get_total_nodes(Form1.lp1_worker).ToString
            Form1.VentanaSolving.lblFO.Text = "F.Obj. = " & ValorFuncionObjetivo.ToString
            Form1.VentanaSolving.lblFOlim.Text = "Frente F.Obj. = " & ObjetivoLimite.ToString

            ' Si la excepción del Proceso se ha detectado.
            If Not HiloSolver.IsAlive Then
                Form1.StopSolving = True
            End If

            ' La elección de parar en la primera solución factible llega al Solver mientras resuelve.
            lpsolve55.set_break_at_first(Form1.lp1_worker, Form1.VentanaSolving.btn1aFactible.Checked)
            ' El Log del Solver se escribe en el hilo del Solver; aquí se muestra en la Ventana.
            If Form1.VentanaSolving.txtLogSolving.Text <> Form1.TextoLogSolving Then Form1.VentanaSolving.txtLogSolving.Text = Form1.TextoLogSolving

            ' The loop runs on the UI thread, so without this the window would not repaint or
            ' respond to its buttons.
            Application.DoEvents()

        End While

        ' 3 - Outputting the results
        ' --------------------------
        ' _______________________________________________________________________
        ' Redirigimos la salida estándar del Solver a un fichero de texto Plano.
        lpsolve55.set_outputfile(Form1.lp1_worker, CurDir() & "\CalvavanLP_results.txt")

        ' Outputting the model as the user has entered it
        lpsolve55.print_str(Form1.lp1_worker, TituloProblema & ControlChars.Lf)
        lpsolve55.print_str(Form1.lp1_worker, "---------------------------------------" & ControlChars.Lf)
        lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

        ' Obtenemos el tiempo que se ha empleado en la Resolución del Modelo.
        TiempoEmpleado = DateDiff(DateInterval.Second, TiempoInicio, Now)
        ' Both times are whole seconds. TiempoEmpleado runs from just before the solver parameters
        ' are set to the end of the progress loop, so it includes that setup and the polling as
        ' well as solve.
        lpsolve55.print_str(Form1.lp1_worker, " Tiempo de modelado = " & TiempoModelado.ToString & " segundos" & ControlChars.Lf)
        lpsolve55.print_str(Form1.lp1_worker, " Tiempo de proceso  = " & TiempoEmpleado.ToString & " segundos" & ControlChars.Lf)
        lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

        ' Every branch also prints the raw return code, so the report keeps that value next to the
        ' heading. Codes not listed fall to Case Else.
        Select Case Form1.optimo_worker
            Case -3
                ' A user interrupt (print_branch) while (logfunc != 0) or
                ' A timeout on solver time elapsed (show_solution)
                lpsolve55.print_str(Form1.lp1_worker, " SOLUCION HASTA FIN POR USUARIO" & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

            Case -2
                lpsolve55.print_str(Form1.lp1_worker, " SIN MEMORIA SUFICIENTE " & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

            Case 0
                lpsolve55.print_str(Form1.lp1_worker, " SOLUCION OPTIMA ENCONTRADA" & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

            Case 1
                lpsolve55.print_str(Form1.lp1_worker, " SOLUCION SUBOPTIMA ENCONTRADA " & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

            Case 2
                lpsolve55.print_str(Form1.lp1_worker, " PROBLEMA NO FACTIBLE " & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)
                ' The box is modal, so the rest of the report and the translation wait until the
                ' user closes it.
                MsgBox("LP Solver ha detectado un problema no factible.", MsgBoxStyle.Exclamation, "LP Solver")

            Case 7
                lpsolve55.print_str(Form1.lp1_worker, " SOLUCION HASTA FIN POR USUARIO / FIN DEL TIEMPO LIMITE" & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

            Case Else
                lpsolve55.print_str(Form1.lp1_worker, " EXCEPCION EN SOLVER " & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, " lp_solve -> " & Form1.optimo_worker & ControlChars.Lf)
                lpsolve55.print_str(Form1.lp1_worker, ControlChars.Lf)

        End Select

        ' Outputting the solution and lagrange multipliers (i.e. the duals)
        values = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker)) {}
        lpsolve55.get_variables(Form1.lp1_worker, values)

        SolucionModeloLP = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker)) {}
        ' Only indexes 1..Ncolumns are copied, so SolucionModeloLP(0) stays 0. With no columns the
        ' loop does not run.
        For iCol = 1 To lpsolve55.get_Ncolumns(Form1.lp1_worker)
            SolucionModeloLP(CInt(iCol)) = values(CInt(iCol) - 1)
        Next iCol

        constraints = New Double(lpsolve55.get_Nrows(Form1.lp1_worker)) {}
        lpsolve55.get_constraints(Form1.lp1_worker, constraints)

        ' One slot for the objective plus one per row and one per column. With 3 columns and 2
        ' rows the upper bound is 5, which gives six elements.
        dualsolution = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker) + lpsolve55.get_Nrows(Form1.lp1_worker)) {}
        lpsolve55.get_dual_solution(Form1.lp1_worker, dualsolution)
        ' Problema con la Asignación de Variables de Sensibilidad de todas las variables.
        dualsolution = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker) + lpsolve55.get_Nrows(Form1.lp1_worker)) {}
        sensitivity_obj_from = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker) + lpsolve55.get_Nrows(Form1.lp1_worker)) {}
        sensitivity_obj_till = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker) + lpsolve55.get_Nrows(Form1.lp1_worker)) {}
        lpsolve55.get_sensitivity_rhs(Form1.lp1_worker, dualsolution, sensitivity_obj_from, sensitivity_obj_till)

        ' Resized to one entry per column, plus index 0, for the objective sensitivity below.
        sensitivity_obj_from = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker)) {}
        sensitivity_obj_till = New Double(lpsolve55.get_Ncolumns(Form1.lp1_worker)) {}
        ' This function provides "from" & "till" sensitivity analysis of OBJ function 
        ' coefficients. It returns two new rows, each with n-1 items. 
        ' The first column of both new rows contain the variable's objective coefficient.
        ' The second column of both new rows contain real non-zero values only if the there 
        ' are non-basic variables. All other values are zero. Positive values in the second
        ' slot of the second row indicate the objective function coefficient may be increased
        ' for that nonbasic variable before it enters the basis. Negative values in the  
        ' second slot of the first row indicate the coefficent may to be decreased before 
        ' that variable enters the basis.
        lpsolve55.get_sensitivity_obj(Form1.lp1_worker, sensitivity_obj_from, sensitivity_obj_till)


        ' Escribimos los Resultados del Modelado.


        lpsolve55.print_objective(Form1.lp1_worker)
        ' These calls write the English headings that Traduce searches for, such as "Actual values
        ' of the variables:". Changing which of them run changes what gets translated.
        lpsolve55.print_solution(Form1.lp1_worker, 1)
        lpsolve55.print_constraints(Form1.lp1_worker, 1)
        lpsolve55.print_duals(Form1.lp1_worker)

        ' Ponemos el archivo donde se guardan los mensajes

        lpsolve55.set_outputfile(Form1.lp1_worker, Nothing)
        lpsolve55.set_outputfile(Form1.lp1_worker, Nothing)
        ' Output moves off CalvavanLP_results.txt before TraduceCalvavanLP_Results reads and deletes
        ' it. Anything printed after this goes to fin.txt in the current directory.
        lpsolve55.set_outputfile(Form1.lp1_worker, CurDir() & "\fin.txt")

        ' After this, lp1_worker no longer names a live model. Everything needed later is already
        ' in SolucionModeloLP and the report file.
        lpsolve55.delete_lp(Form1.lp1_worker)
        lpsolve = Nothing

        ' Restaurar el estado del entorno para el dibujado del ViewPort2.
        Call FinalizaVentanaSolving()

        ' Traducimos al español el resultado obtenido.
        Call TraduceCalvavanLP_Results()

    End Sub

    ' *************************************************************************************************************

    ' =====================================================================================================
    ' Opciones de Selección del método de Resolución.
    ' =====================================================================================================
    Public Sub IniciaSolver()
        ' Runs on HiloSolver. solve blocks until it finishes, hits the timeout or is aborted, and
        ' its return code is left in optimo_worker for the report.
        Form1.optimo_worker = lpsolve55.solve(Form1.lp1_worker)
    End Sub

    ' *********************************************************************************************************************
    ' ####### INICIALIZACION DE LAS VARIABLES DE CONTROL CON LA PRIORIDAD DE EJECUCION DEL REGISTRO DEL SOLUCIONADOR (LOG).
    ' *********************************************************************************************************************
    Public Sub IniciaLogSolver()
        ' Registers the log callback on the current model handle, so it has to run after read_LP
        ' and before solve to catch solver messages. Verbosity 5 asks lp_solve for detailed
        ' messages, and all of them pass through that callback.
        lpsolve55.put_logfunc(Form1.lp1_worker, New lpsolve55.logfunc(AddressOf Solver_lpsolve_logfunc), 0)
        lpsolve55.set_verbose(Form1.lp1_worker, 5)
    End Sub

    ' =========================================================================================================================
    ' ####### Progreso del Proceso de Resolución del Modelo Matemático => Solver_lpsolve_logfunc => lp_solve.
    ' =========================================================================================================================
    ' 
    ' Resumen:  http://lpsolve.sourceforge.net/5.1/solve.htm
    '           solve.htm, push_basis.htm, delete_lp.htm, make_lp.htm
    '           Returns
    '               0   OPTIMAL The model is solved to optimality. 
    '               1   SUBOPTIMAL A stopping criteria resulted in a feasible but possible suboptimal solution. 
    '           (Usually in lp_solve.c, set by the sub-routine set_results(). 
    '           If the lp_get_status is called immediately after the lp_solve, 
    '           it will return 9 (Feasible Found) instead of 1.) With proven_optimal false, 
    '           with improve greater than zero and a full branch-and-bound algorithm, the solution is feasible and bounds are tight to within 0.1% of the optimum.
    '           
    '           The default gap is 1%, that is, lp_solve is content to stop when the solution is within 1% of the optimum. IMPROVE_DEFAULT,0
    '           
    '           lpsolve55.lp_solve.lambda.htm
    '               0 NOMEMORY Not enough memory. This might happen for large problems and is best solved by adding additional physical memory. 
    '               Before reporting a memory error lp_solve retries twice with a reduced size setting of epsb.
    '               1 INFEASIBLE The model is infeasible.
    '               2 UNBOUNDED The model is unbounded.
    '               3 DEGENERATE The model is degenerative (can cycle).
    '               4 NUMFAILURE Numerical failure encountered.
    '               5 USERABORT
    '                   The abort routine returned TRUE.
    '                   Set with put_abortfunc and default value has been deprecated since lp_solve 5.1 it must be explicitly set after lp_maker.
    '               6 TIMEOUT A time-out occurred before finding a feasible branch-and-bound solution.
    '               7 PRESOLVED In solve, returned if presolve finds an optimal solution.
    '               9 FEASFOUND
    '                   A time-out (set with set_timeout) occurred before finding an optimal solution, 
    '                   but a feasible branch-and-bound solution has been found. Also indicates an optimal solution has been found, but not proved yet on solve.
    '               10 NOFEASFOUND A time-out (set with set_timeout) occurred before finding a feasible branch-and-bound solution.
    '               11 DUALFEASIBLE 
    '                   In Win32 GUI: The objective of the relaxed LP exceeded the upper bound or cutoff value during the simplex algorithm, or the abort routine returned TRUE.
    '                   On the API level: Returned by solve or presolve, if a valid cut-off (upper bound or lower bound) is given for the objective function.
    '           
    ' =========================================================================================================================
    Private Sub Solver_lpsolve_logfunc(ByVal lp As IntPtr, ByVal userhandle As IntPtr, ByVal Buf As String)

        ' Versión 1 => Sustituimos en la nueva cadena de caracteres los retornos de carro; por espacios.
        Dim TextoRevisado As String = Buf
        ' Only Lf is replaced, so each message becomes one line. A CR inside Buf is kept.
        TextoRevisado = TextoRevisado.Replace(ControlChars.Lf, " ")

        ' Pegar el ultimo Texto al buffer, que el bucle de progreso muestra en la Ventana del Log de Solving.
        Form1.TextoLogSolving = Form1.TextoLogSolving & TextoRevisado & ControlChars.NewLine

    End Sub
    ''' <summary>
    ''' A nonzero return tells lp_solve to abort, so when this is the abort callback, setting
    ''' StopSolving stops solve at its next check. The buffer is cleared first so it holds only the
    ''' latest status snapshot.
    ''' </summary>
    Private Function Solver_lpsolve_ctrlcfunc(ByVal lp As IntPtr, ByVal userhandle As IntPtr) As Integer

        ' Anular el Texto del Buffer de salida del Log del Solver.
        Form1.TextoLogSolving = ""

        ' Acumular el Texto del Log del Solver con la información de estado del proceso de resolución del Modelo Matemático (Solver).
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Tiempo =" & lpsolve55.time_elapsed(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Iteraciones =" & lpsolve55.get_total_iter(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Nodos =" & lpsolve55.get_total_nodes(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "F.Obj. actual =" & lpsolve55.get_working_objective(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Status =" & lpsolve55.get_statustext(lp, lpsolve55.get_status(lp)).ToString & ControlChars.NewLine

        If Form1.StopSolving Then
            Solver_lpsolve_ctrlcfunc = (-1)
        Else
            Solver_lpsolve_ctrlcfunc = (0)
        End If

    End Function
    ''' <summary>
    ''' Rebuilds the same status snapshot as the abort callback and shows it in the log box,
    ''' replacing what was there.
    ''' </summary>
    Private Sub Solver_lpsolve_msgfunc(ByVal lp As IntPtr, ByVal userhandle As IntPtr, ByVal message As lpsolve55.lpsolve_msgmask)

        ' Anular el Texto del Buffer de salida del Log del Solver.
        Form1.TextoLogSolving = ""

        ' Acumular el Texto del Log del Solver con la información de estado del proceso de resolución del Modelo Matemático (Solver).
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Tiempo =" & lpsolve55.time_elapsed(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Iteraciones =" & lpsolve55.get_total_iter(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Nodos =" & lpsolve55.get_total_nodes(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "F.Obj. actual =" & lpsolve55.get_working_objective(lp).ToString & ControlChars.NewLine
        Form1.TextoLogSolving = Form1.TextoLogSolving & "Status =" & lpsolve55.get_statustext(lp, lpsolve55.get_status(lp)).ToString & ControlChars.NewLine

        Form1.VentanaSolving.txtLogSolving.Text = Form1.TextoLogSolving

    End Sub

    ' *************************************************************************************************************

    Public Function Traduce(ByVal TextoATraducir As String) As String
        ' Each Replace works on the output of the one before it. It is case sensitive and matches
        ' anywhere in the text, including inside variable and constraint names taken from the
        ' model, so a variable called "MaxType" would come out as "MaxTipo". Order matters
        ' wherever one pattern could occur inside another's result.
        Dim PalabraInglesa As String, PalabraEspañola As String

        Traduce = TextoATraducir

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "get_ptr_sensitivity_rhs: Sensitivity unknown"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = ""
        ' An empty replacement removes the warning text but not its line break, which leaves a
        ' blank line in the report.
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "get_ptr_sensitivity_objex: Sensitivity unknown"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = ""
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Model name"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Nombre del modelo"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Value of objective function:"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Valor de la función objetivo ="
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Actual values of the variables:"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Valor actual de las variables:" & ControlChars.NewLine
        ' Appending NewLine leaves an empty line after the translated heading.
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Actual values of the constraints:"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Valor actual de las restricciones:" & ControlChars.NewLine
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Objective function limits:"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Sensibilidad de los coeficientes de la función objetivo:" & ControlChars.NewLine
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Dual values with from - till limits:"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Sensibilidad RHS de las restricciones:" & ControlChars.NewLine
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Infinite"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Infinito"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------	
        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Type"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Tipo"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "upbo  "
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "lim_Sup"
        ' "upbo  " is 6 characters and "lim_Sup" is 7, so the columns after this label shift right
        ' by one.
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "lowbo  "
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "lim_Inf"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Minimize "
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Minimizar"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Maximize "
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Maximizar"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "From "
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "  Desde"
        ' "FromValue" has no space after "From", so this pattern leaves it for the replacement
        ' further down. The lowercase "from - till" in the dual heading does not match either, and
        ' that heading has already been replaced above.
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "Till"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Hasta"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "     FromValue"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Coste reducido"
        ' The five leading spaces are part of the pattern, so the 14-character replacement keeps
        ' the report columns aligned. The same width match holds for "   Dual value" and "Precio
        ' sombra" (13), "lowbo  " and "lim_Inf" (7), and the minimize and maximize pairs (9).
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

        ' ---------------------------------------------------------------------
        ' Trabajamos con el fichero de salida de lp_solver y cambiamos las palabras claves a castellano.
        ' ---------------------------------------------------------------------
        PalabraInglesa = "   Dual value"
        ' -----------------------------------------------------------------------------------------------
        PalabraEspañola = "Precio sombra"
        Traduce = Traduce.Replace(PalabraInglesa, PalabraEspañola)
        ' -----------------------------------------------------------------------------------------------

    End Function

    ' *************************************************************************************************************

    Public Function TomaObjetoGraphics(ByVal pbox As PictureBox) As Graphics

        ' Esta función nos permite tomar el objeto graphics de un picturebox.
        Dim objetobitmap As New Bitmap(pbox.Width, pbox.Height)
        ' new Bitmap throws ArgumentException if the box has zero width or height. The bitmap
        ' keeps the box's current size and does not follow later resizes. The caller owns the
        ' returned Graphics and is responsible for disposing it.
        Dim objetographics As Graphics

        ' Definimos el bitmap del picturebox para poder pintar libremente en él con GDI.
        pbox.Image = objetobitmap

        ' Definimos el objeto Gráfico y lo asignamos a la imagen del picturebox.
        objetographics = Graphics.FromImage(objetobitmap)
        ' Clearing the local does not release the bitmap. pbox.Image still holds it, and the
        ' returned Graphics draws into it.
        objetobitmap = Nothing

        ' Retornamos el valor de la función.
        TomaObjetoGraphics = objetographics

    End Function

    ' *************************************************************************************************************

    Public Function FirmaFichero() As String

        Dim ElMensaje, VersionFichero As String

        ' Builds major.minor.build from the executable's file version, for example 2.3.15. The
        ' revision part is left out.
        VersionFichero = CStr(Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart)
        VersionFichero = VersionFichero & "." & CStr(Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart)
        VersionFichero = VersionFichero & "." & CStr(Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart)

        ElMensaje = ""
        ElMensaje = ElMensaje & "Resuelto con:" & ControlChars.NewLine
        ElMensaje = ElMensaje & vbTab & "Calvavan - v." & VersionFichero & ControlChars.NewLine
        ElMensaje = ElMensaje & vbTab & "(cc) 2003..2010 - Juan Pérez Ejemplo" & ControlChars.NewLine
        ElMensaje = ElMensaje & vbTab & "http://autor.example/calvavan" & ControlChars.NewLine

        Return ElMensaje

    End Function

    ' *************************************************************************************************************

    Public Sub FiltraTexto(ByVal Caja As TextBox)

        ' Filters the box text into pairs separated by ";". Within a pair only the first comma is
        ' kept, a dash is kept only as the first character of the pair, and only the first two
        ' semicolons are kept. The counters reset at every ";", even one that is dropped. Example:
        ' "1,2,3;-4,5-6" becomes "1,23;-4,56", and "1;2;3;4" becomes "1;2;34".
        Dim Texto, Letra, TextoLogico As String
        Dim Comas, PuntoComas, Saltos As Long
        Dim InicioPareja As Long = 1

        Texto = Caja.Text
        TextoLogico = ""

        '  Filtrado del Texto para separa los números por las comas y el rango por los guiones.
        Comas = 0
        PuntoComas = 0
        Saltos = 0

        Dim i As Long
        For i = 1 To Texto.Length

            Letra = Mid(Texto, CInt(i), 1)

            If Letra = "," Then
                Comas += 1
            End If
            If Letra = "-" Then
                ' Solo se admite un DASH por pareja, sin embargo, pueden admitirse separadas por comas unas parejas de otras sin problema.
                Saltos += 1
            End If
            If Letra = ";" Then
                PuntoComas += 1
                Comas = 0
                Saltos = 0
                InicioPareja = i + 1
            End If

            ' Saltamos los caracteres 
            ' a) si el número de comas detectadas por pareja es > 1. | b) El número de saltos detectado es > 1 por pareja.
            If Letra = "," And Comas > 1 Or Letra = "-" And (Saltos > 1 Or InicioPareja <> i) Or Letra = ";" And PuntoComas > 2 Then
            Else
                TextoLogico = TextoLogico & Letra
            End If

        Next i

        Caja.Text = TextoLogico

    End Sub

    ''' <summary>
    ''' The ShowDialog result is not checked. On Cancel the dialog's Color is left unchanged, so the
    ''' caller gets ColorInicial back.
    ''' </summary>
    Public Function DialogoColor(ByVal ColorInicial As Color) As Color

        ' -------------------------------------------------------------
        ' Abrir el dialogo de selección del color del perfil del grafo.
        ' -------------------------------------------------------------
        Dim dial As New ColorDialog

        ' Colores elegidos para el grafo.
        With dial
            ' AllowFullOpen Property: Gets or sets a value indicating whether the user can use the dialog box to define custom colors.
            .AllowFullOpen = True
            ' AnyColor Property: Gets or sets a value indicating whether the dialog box displays all available colors in the set of basic colors.
            .AnyColor = True
            ' FullOpen Property: Gets or sets a value indicating whether the controls used to create custom colors are visible when the dialog box is opened.
            .FullOpen = True
            ' ShowHelp Property: Gets or sets a value indicating whether a Help button appears in the color dialog box.
            .ShowHelp = True
            .Color = ColorInicial
            .ShowDialog()
            DialogoColor = .Color
        End With

    End Function

    Public Sub CopiaImagenPortapapeles(ByVal pbox As PictureBox)
        ' False means the image is removed from the clipboard when the application exits. If
        ' pbox.Image is Nothing, SetDataObject throws ArgumentNullException.
        Clipboard.SetDataObject(pbox.Image, False)
    End Sub

    Public Sub ExportaImagen(ByVal pbox As PictureBox)

        Dim filtro As New SaveFileDialog

        ' FilterIndex is 1-based and follows the order of these entries. Reordering them means
        ' changing the Select Case below to match.
        filtro.Filter = "Graphics Interchange Format (*.gif)|*.gif|" & _
                        "Bitmap Image (*.bmp)|*.bmp|" & _
                        "Tagged Image File Format (*.tif)|*.tif|" & _
                        "Portable Network Graphics format (*.png)|*.png|" & _
                        "Scalable Vector Graphics (*.svg)|*.svg"

        filtro.FilterIndex = 1
        filtro.Title = "Exportar Imagen del Grafo"
        filtro.RestoreDirectory = True

        If filtro.ShowDialog() = DialogResult.OK Then
            Try

                Select Case filtro.FilterIndex
                    Case 1
                        ' The format comes from the chosen filter, not the typed extension, so
                        ' choosing PNG and typing "grafo.gif" writes PNG data to grafo.gif. A box
                        ' with no image throws here and ends in the Catch below.
                        pbox.Image.Save(filtro.FileName, Imaging.ImageFormat.Gif)
                    Case 2
                        pbox.Image.Save(filtro.FileName, Imaging.ImageFormat.Bmp)
                    Case 3
                        pbox.Image.Save(filtro.FileName, Imaging.ImageFormat.Tiff)
                    Case 4
                        pbox.Image.Save(filtro.FileName, Imaging.ImageFormat.Png)
                    Case 5
                        ' Exportar un gráfico SVG.
                        Dim VentanaPrincipal As New Form1
                        VentanaPrincipal.DibujaGrafoSVG(filtro.FileName)

                        If Form1.Grafico.MostrarImagenTapiz Then
                            ' Si esta seleccionado exportar la imagen del fondo del SVG.
                            Using ImagenTapiz As Image = Image.FromFile(Form1.Grafico.ImagenTapiz)
                            ' The background is saved next to the SVG with ".png" appended to the
                            ' full name, so "grafo.svg" gives "grafo.svg.png".
                            ImagenTapiz.Save(filtro.FileName & ".png", Imaging.ImageFormat.Png)
                            End Using
                        End If

                End Select


            Catch ex As Exception
                ' Any failure is only reported. Nothing is rethrown to the caller.
                MsgBox("Ha fallado el proceso de exportar imagen." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
            Finally
            End Try
        End If

    End Sub

    ''' <summary>
    ''' e is untyped, so KeyChar and Handled are resolved at run time, and callers must pass an
    ''' object that has both, such as KeyPressEventArgs. Handled is only ever set to True, so "."
    ''' stays blocked even though the test below lists it. What gets through is digits, "-", "," and
    ''' Backspace.
    ''' </summary>
    Public Sub InterceptaTeclas(ByVal e)

        ' Filtramos aquellas teclas que no editan números.
        ' Números y coma para el separador de los intervalos.
        If e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Filtramos las teclas que no son numéricas.
        ' Números y coma para separador debido a que, desde el punto de vista del usuario cambia el separador de los miles de los países.
        If e.KeyChar = "-" Or e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = "," Or e.KeyChar = "."c Or e.KeyChar = ControlChars.Back Then
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' FileMode.Open fails if the file does not exist, and ReadWrite access fails on a read-only
    ''' file. In either case the message is shown and Texto keeps the value it came in with.
    ''' </summary>
    Public Sub LeeFicheroTexto(ByVal TrayectoriaFichero As String, ByRef Texto As String)

        Try

            Dim ArchivoTexto As Stream = File.Open(TrayectoriaFichero, FileMode.Open, FileAccess.ReadWrite)
            Dim ReadTexto As New StreamReader(ArchivoTexto)

            '-|Leemos el Texto
            Texto = ReadTexto.ReadToEnd

            ReadTexto.Close()
            ReadTexto = Nothing

        Catch ex As Exception
            MsgBox("Ha fallado la operación de abrir el fichero." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' The first writer, opened without append, creates or truncates the file. The second one
    ''' appends, so the file ends up holding exactly Texto.
    ''' </summary>
    Public Sub EscribeFicheroTexto(ByVal TrayectoriaFichero As String, ByVal Texto As String)

        Try

            Dim ArchivoTextoErase As New StreamWriter(TrayectoriaFichero, False)
            ArchivoTextoErase.Close()
            ArchivoTextoErase = Nothing

            Dim ArchivoTexto As New StreamWriter(TrayectoriaFichero, True)
            ArchivoTexto.Write(Texto)
            ArchivoTexto.Flush()

            ArchivoTexto.Close()
            ArchivoTexto = Nothing

        Catch ex As Exception
            MsgBox("Ha fallado la operación de guardar el fichero." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' When BorrarFichero is True the file is emptied before writing. When it is False, Texto is
    ''' appended to what is already there.
    ''' </summary>
    Public Sub EscribeLogSolving(ByVal TrayectoriaFichero As String, ByVal Texto As String, ByVal BorrarFichero As Boolean)

        Try

            If BorrarFichero Then
                Dim ArchivoTextoErase As New StreamWriter(TrayectoriaFichero, False)
                ArchivoTextoErase.Close()
                ArchivoTextoErase = Nothing
            End If

            Dim ArchivoTexto As New StreamWriter(TrayectoriaFichero, True)
            ArchivoTexto.Write(Texto)
            ArchivoTexto.Flush()

            ArchivoTexto.Close()
            ArchivoTexto = Nothing

        Catch ex As Exception
            MsgBox("Ha fallado la operación de guardar el fichero." & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Calvavan - Excepción")
        Finally
        End Try

    End Sub

    ' ************************************************************************************************************************************************************
    ' ************************************************************************************************************************************************************
    ' ************************************************************************************************************************************************************

End Module
