' Lists the ODE solvers that UsedSolver can take; lsoda is its default.
Imports System
Imports System.Windows.Forms

Public Enum eSolver
    ode45
    lsoda
End Enum
