' Lets the user cut short an lpsolve55 solve on Form1.lp1_worker and change the priority of the
' HiloSolver thread while the solve runs. Stopping, by Escape or by the button, sets the solver
' timeout a few seconds past its elapsed time, so the solve ends soon rather than at once.
' Stopping also locks both toggle buttons and pumps messages. The priority slider resets to its
' middle position each time visibility changes.
Option Strict On
Option Explicit On

Imports System.Threading
Imports System.Math
Imports System.IO

Public Class frmSolving
    Dim myReader As System.IO.StringReader
    Public Shared TiempoCalculo As Long
    Public Shared TiempoInicio As Date

    Private Sub frmSolving_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character 27 is Escape; the stop runs only while the window is visible and
        ' Form1.StopSolving is False, and because And does not short-circuit all three conditions
        ' are evaluated.
        If Asc(e.KeyChar) = 27 And Form1.VentanaSolving.Visible And Form1.StopSolving = False Then
            ' The timeout becomes elapsed plus three, rounded by CInt: 12.4 elapsed gives 15.4, so
            ' the timeout is 15.
            lpsolve55.set_timeout(Form1.lp1_worker, CInt(lpsolve55.time_elapsed(Form1.lp1_worker) + 3))
            btnSolving.Checked = False
            btnSolving.Enabled = False
            btnStopSolving.Enabled = False
            btnStopSolving.Checked = True
            ' Pumps the message queue so the new button states repaint.
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Private Sub btnStopSolving_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStopSolving.Click
        ' Same stop as the Escape path, but with no visibility or StopSolving check.
        lpsolve55.set_timeout(Form1.lp1_worker, CInt(lpsolve55.time_elapsed(Form1.lp1_worker) + 3))
        btnSolving.Checked = False
        btnSolving.Enabled = False
        btnStopSolving.Enabled = False
        btnStopSolving.Checked = True
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Visible = False
    End Sub

    Private Sub tbPrioridadHiloSolver_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPrioridadHiloSolver.ValueChanged
        Try
            ' Changing the priority of a thread that has ended throws, so it is set only while the
            ' thread is alive; any exception is discarded by the empty Catch.
            If HiloSolver.IsAlive Then
                Select Case tbPrioridadHiloSolver.Value

                    Case 0
                        HiloSolver.Priority = ThreadPriority.Lowest

                    Case 1
                        HiloSolver.Priority = ThreadPriority.BelowNormal

                    Case 2
                        HiloSolver.Priority = ThreadPriority.Normal

                    Case 3
                        HiloSolver.Priority = ThreadPriority.AboveNormal

                    Case 4
                        HiloSolver.Priority = ThreadPriority.Highest


                End Select
            End If
        Catch
        End Try
    End Sub

    Private Sub btnSolving_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSolving.Click

    End Sub

    Private Sub frmSolving_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Value 2 maps to Normal; when this changes the value, ValueChanged applies Normal to a
        ' running solver thread.
        tbPrioridadHiloSolver.Value = 2
    End Sub
End Class
