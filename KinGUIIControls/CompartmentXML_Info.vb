' Groups everything recorded for one compartment: its name, pathway positions, parent names,
' connection flag, metabolite names with per-metabolite fit settings, kinetics and residue data,
' each starting with a non-null default.
Imports System.Xml.Serialization
Imports Kinetic
Imports ZedGraph

<System.Diagnostics.DebuggerStepThrough()>
Public Class CompartmentXML_Info

    Public Property CompartmentName As String = ""
    Public Property PathwayPosition As ePosition = ePosition.NotDefined
    Public Property SinkParentPosition As ePosition = ePosition.NotDefined ' used if sink compartment = exocytosis
    Public Property Comp_Parents As String() = {}


    Public Property Connected As Boolean = False

    Public Property Comp_Metabolites As String() = {}
    Public Property MetaboliteFFArray As MetaboliteFF() = {}

    Public Property Kinetic As New Kinetic.Kinetic

    Public Property CompartmentResidueData As New CompartmentResidueData

End Class

