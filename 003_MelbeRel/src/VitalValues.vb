''' <summary>A blood-pressure reading in mmHg with its pulse.</summary>
Public Class __BP
    Public Sys, Dia, Mean, Puls As Short
    Public Sub New(ByVal Sys As Short, ByVal Dia As Short, ByVal Mean As Short, ByVal Puls As Short)
        Me.Sys = Sys : Me.Dia = Dia : Me.Mean = Mean : Me.Puls = Puls
    End Sub
End Class

''' <summary>A weight in kilograms (Metric) and pounds (US).</summary>
Public Structure __Weight
    Public Metric, US As Double
    Public Sub New(ByVal KG As Double, ByVal LB As Double)
        Metric = KG : US = LB
    End Sub
End Structure

''' <summary>A temperature in degrees Celsius and Fahrenheit.</summary>
Public Structure __Temp
    Public C, F As Double
    Public Sub New(ByVal C As Double, ByVal F As Double)
        Me.C = C : Me.F = F
    End Sub
End Structure

Namespace Global.IXSARA2.VitalDevice
    ''' <summary>A blood-pressure reading of the vital box, as __BP.</summary>
    Public Class NIBP
        Inherits Global.MelbeRel.__BP
        Public Sub New(ByVal Sys As Short, ByVal Dia As Short, ByVal Mean As Short, ByVal Puls As Short)
            MyBase.New(Sys, Dia, Mean, Puls)
        End Sub
    End Class
End Namespace

Namespace My.Resources
    ''' <summary>The designers' name for HealthResorce: the same entries.</summary>
    Friend Class Resources
        Inherits HealthResorce
    End Class
End Namespace
