Imports System
Imports System.Globalization
Imports System.ComponentModel
Imports System.Windows.Forms

Public Enum eOptimizer
    NLLS
    IRLS
    MCMC
End Enum
''' <summary>
''' XmlSerializer writes enum members by name, so renaming a member breaks saved files while
''' reordering does not. Each comment block below follows the member it describes.
''' </summary>
Public Enum eMethods
    [solnp]
    ' boundary constrained method
    [Port] = 1
    [Nelder_Mead]
    [BFGS]
    [CG]
    [L_BFGS_B]
    [SANN]
    [Marq]
    [Pseudo]
    [trust]
    ' should only be used with models with only > 3 model parameters
    ' theta is the vector of parameters
    ' fn is the function that is to be optimized
    ' gr is the gradient function;
    ' rinit and rmax are the initial and maximum radius

    [spg]
    ' spg which generalizes the Barzilai-Borwein method
    ' uses only the objective function

    [nmk]
    ' which maximizes a function using the Nelder and Mead simplex  algorithm

    [dfoptim]
    ' which provides derivative-free optimization algorithms, including box-constraint, 
    ' nonlinear equations and least-squares problems

    [DEoptim]
    ' Differential Evolution (DE) is an Evolutionary Algorithm which is useful for 
    ' finding the global minimum of a function that depends linearly on its parameters

    [Rvmmin]
    ' which minimizes a function using a vectorized implementation of the Broyden-
    ' Fletcher-Goldfarb-Shanno variable metric algorithm, allowing bounds constraints
    ' should only be used with models with fewer than 100 parameters

    [Rcgmin]
    ' which minimizes a function using a conjugate gradients method, generally more
    ' efficient for large (>100 parameters) problems

    [ucminf]
    ' For minimizing a function using a quasi-Newton BFGS algorithm with soft line 
    ' search and an option for limited memory storage
End Enum

Public Class GeneralOptimizerSettings

    ''' <summary>
    ''' Sets the thread culture for every instance, as the other settings classes do.
    ''' </summary>
    Sub New()
        ' to make sure that strings and numbers can be converted into
        ' Strings and Numbers
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    ' available optimizer are: NLLS, IRSL and MCMC
    <Description("NLLS = Non linear least square " & vbCrLf &
                 "IRLS = Iteratively reweighted least square" & vbCrLf &
                 "MCMC = Markov Chain Monte Carlo ")> _
    <DisplayName("Used optimizer")> _
    <DefaultValue(eOptimizer.IRLS)> _
    Public Property UsedOptimizer() As eOptimizer = eOptimizer.IRLS

    ' methods for NLLS optimizations
    ' possible values see enumeration Methods

    Private m_UsedMethod As eMethods = eMethods.solnp

    ''' <summary>
    ''' DefaultValue must equal the field initializer. XmlSerializer omits a value equal to it, and
    ''' loading then keeps whatever the initializer gives.
    ''' </summary>
    <Description("std. = 'solnp'")> _
    <DisplayName("Used method")> _
    <DefaultValue(eMethods.solnp)> _
    Public Property UsedMethod As eMethods
        Get
            Return m_UsedMethod
        End Get
        Set(value As eMethods)
            ' Runs on every assignment, including XML loading, so opening a saved file with Marq
            ' shows this message too.
            If value = eMethods.Marq Then
                MsgBox("Please be sure to fix M(0) for each" & vbCrLf &
                       "metabolite, where M(0) = 0!", vbExclamation)
            End If
            m_UsedMethod = value
        End Set
    End Property

    Private m_UsedSubMethod As eMethods = eMethods.Port

    <Description("std. = 'PORT'")> _
    <DisplayName("Used submethod")> _
    <DefaultValue(eMethods.Port)> _
    Public Property UsedSubMethod As eMethods
        Get
            Return m_UsedSubMethod
        End Get
        Set(value As eMethods)
            ' Same warning as UsedMethod; both properties accept the full eMethods list.
            If value = eMethods.Marq Then
                MsgBox("Please be sure to fix M(0) for each" & vbCrLf &
                       "metabolite, where M(0) = 0!", vbExclamation)
            End If
            m_UsedSubMethod = value
        End Set
    End Property

    ' available solver: all implemented from R deSolve package:
    ' ode45 or lsoda
    <DisplayName("Used solver")> _
    <Description("std. = lsoda")> _
    <DefaultValue(eSolver.lsoda)> _
    Public Property UsedSolver As eSolver = eSolver.lsoda

    <DisplayName("Plot")> _
    <DefaultValue(True)> _
    <Description("If TRUE, the observed values and the numerical solutions " & vbCrLf &
        "will be plotted at each stage of the optimisation (not for MCMC)")> _
    Public Property plot As Boolean = True

    ''' <summary>
    ''' With no DefaultValue, an empty title is still written to XML.
    ''' </summary>
    <DisplayName("Plot title")> _
    <Description("The title of the plot (not for MCMC)")> _
    Public Property plottitle As String = ""

    <DisplayName("Quiet")> _
    <DefaultValue(True)> _
    <Description("If TRUE, suppress printing out the current" & vbCrLf &
                 "model cost after each improvement, std. = TRUE (not for MCMC)")> _
    Public Property quiet As Boolean = True

    ''' <summary>
    ''' IRLSSettings carries its own tol and maxIter with different defaults (1e-3 and 10).
    ''' </summary>
    <DisplayName("Error tolerance")> _
    <Description("Absolute error tolerance" + vbCrLf +
                 "Default is 1e-6 (not for MCMC)")> _
    <DefaultValue(0.000001)> _
    Public Property tol As Double = 0.000001

    <DisplayName("Max. no of iterations")> _
    <DefaultValue(100)> _
                 <Description("Maximum number of iterations (not for MCMC)")> _
    Public Property maxIter As Integer = 100

End Class
