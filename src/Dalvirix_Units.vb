''' <summary>
''' Class that manages the various unit related functions.
''' </summary>
''' <remarks>
''' Provides the various conversion factors between the various types of units managed by the 
''' Dalvirix Selection, Sizing and Configuration software from version 2.0 onwards.  
''' </remarks> 

Public Class DalvirixUnits
    'Provides a class that manages the unit conversion and reporting capabilities
    Public FlowWater As New FlowWaterUnits
    Public FlowSteam As New FlowSteamUnits
    Public Pressure As New PressureUnits
    Public FlowCoefficient As New FlowCoefficientUnits
    Public Velocity As New VelocityUnits
    Public Size As New SizeUnits
    Public Area As New AreaUnits
    Public FlowAir As New FlowAirUnits
    Public VelocityAir As New VelocityAirUnits
    Public Torque As New TorqueUnits
    Public Force As New ForceUnits

#Region "Constants"
    ''' <summary>
    ''' These strings are the key names in the ini "Locale" section and the web account fields.
    ''' Renaming one means choices saved under the old name are no longer read.
    ''' </summary>
    Public Const FLOW_UNIT_FIELD As String = "FlowUnits"
    Public Const PRESSURE_UNIT_FIELD As String = "PressureUnits"
    Public Const AM_UNIT_FIELD As String = "AmUnitType"

#End Region

#Region "Conversion Functions"

    Public Function ConvertPressureForInternal(dblPressure As Double) As Double
        'Purpose: Convert the displayed pressure value to the internal value
        Return Pressure.ConvertDisplayToInternal(dblPressure)
    End Function

    Public Function ConvertPressureForDisplay(dblPressure As Double) As Double
        'Purpose: Convert internal pressure to the pressure shown to the user
        Return Pressure.ConvertInternalToDisplay(dblPressure)
    End Function

    ''' <summary>
    ''' Steam flow uses the steam units, and every other application mode uses the water units.
    ''' </summary>
    Public Function ConvertFlowForInternal(dblFlow As Double, intApplication As ValveApplicationMode) As Double
        'Purpose: Convert the displayed flow rate value to the internal value
        If intApplication = ValveApplicationMode.Steam Then
            Return FlowSteam.ConvertDisplayToInternal(dblFlow)
        Else
            Return FlowWater.ConvertDisplayToInternal(dblFlow)
        End If
    End Function

    Public Function ConvertFlowToM3h(dblFlow As Double, intApplication As ValveApplicationMode) As Double
        'Purpose: Convert the displayed flow rate value to m3/h, used for the tracing database.
        Return FlowWater.ConvertDisplayToM3h(dblFlow)
    End Function

    ''' <summary>
    ''' The mode must match the one used when the value was converted in, or the wrong unit pair is
    ''' applied.
    ''' </summary>
    Public Function ConvertFlowForDisplay(dblFlow As Double, intApplication As ValveApplicationMode) As Double
        'Purpose: Convert flow rate to the flow rate shown to the user
        If intApplication = ValveApplicationMode.Steam Then
            Return FlowSteam.ConvertInternalToDisplay(dblFlow)
        Else
            Return FlowWater.ConvertInternalToDisplay(dblFlow)
        End If
    End Function

    Public Function ConvertFlowCoefficientForInternal(dblFlow As Double) As Double
        'Purpose: Convert the displayed flow coefficient value to the internal value
        Return FlowCoefficient.ConvertDisplayToInternal(dblFlow)
    End Function

    Public Function ConvertFlowCoefficientToKv(dblFlow As Double) As Double
        'Purpose: Convert the stored flow coefficient value to the Kv value
        Return FlowCoefficient.ConvertDisplayToKv(dblFlow)
    End Function

    Public Function ConvertFlowCoefficientForDisplay(dblFlow As Double) As Double
        'Purpose: Convert flow coefficient to the flow coefficient shown to the user
        Return FlowCoefficient.ConvertInternalToDisplay(dblFlow)
    End Function

    Public Function ConvertVelocityForDisplay(dblVelocity As Double) As Double
        'Purpose: Convert internal velocity value to the value shown to the user
        Return Velocity.ConvertInternalToDisplay(dblVelocity)
    End Function

    Public Function ConvertSizeForInternal(dblSize As Double) As Double
        'Purpose: Convert the displayed size to the value to the internal value
        Return Size.ConvertDisplayToInternal(dblSize)
    End Function

    Public Function ConvertSizeForDisplay(dblSize As Double) As Double
        'Purpose: Convert internal size value to the value shown to the user
        Return Size.ConvertInternalToDisplay(dblSize)
    End Function

    Public Function ConvertAreaForInternal(dblArea As Double) As Double
        'Purpose: Convert the displayed area to the value to the internal value
        Return Area.ConvertDisplayToInternal(dblArea)
    End Function

    Public Function ConvertAreaForDisplay(dblArea As Double) As Double
        'Purpose: Convert internal area value to the value shown to the user
        Return Area.ConvertInternalToDisplay(dblArea)
    End Function

    Public Function ConvertFlowAirForInternal(dblFlowAir As Double) As Double
       'Purpose: Convert the displayed flow air value to the value to the internal value
        Return FlowAir.ConvertDisplayToInternal(dblFlowAir)
    End Function

    Public Function ConvertFlowAirForDisplay(dblFlowAir As Double) As Double
        'Purpose: Convert internal flow air value to the value shown to the user
       Return FlowAir.ConvertInternalToDisplay(dblFlowAir)
    End Function

    Public Function ConvertFlowSteamForInternal(dblFlowSteam As Double) As Double
        'Purpose: Convert the displayed flow steam value to the value to the internal value
        Return FlowSteam.ConvertDisplayToInternal(dblFlowSteam)
    End Function

    Public Function ConvertFlowSteamForDisplay(dblFlowSteam As Double) As Double
       'Purpose: Convert internal flow steam value to the value shown to the user
        Return FlowSteam.ConvertInternalToDisplay(dblFlowSteam)
    End Function

    Public Function ConvertVelocityAirForInternal(dblVelocityAir As Double) As Double
       'Purpose: Convert the displayed velocity air value to the value to the internal value
        Return VelocityAir.ConvertDisplayToInternal(dblVelocityAir)
    End Function

    Public Function ConvertVelocityAirForDisplay(dblVelocityAir As Double) As Double
       'Purpose: Convert internal velocity air value to the value shown to the user
        Return VelocityAir.ConvertInternalToDisplay(dblVelocityAir)
    End Function

    Public Function ConvertTorqueForInternal(dblTorque As Double) As Double
       'Purpose: Convert the displayed torque value to the value to the internal value
        Return Torque.ConvertDisplayToInternal(dblTorque)
    End Function

    Public Function ConvertTorqueForDisplay(dblTorque As Double) As Double
       'Purpose: Convert internal torque value to the value shown to the user
        Return Torque.ConvertInternalToDisplay(dblTorque)
    End Function

    Public Function ConvertForceForInternal(dblForce As Double) As Double
       'Purpose: Convert the displayed force value to the value to the internal value
        Return Force.ConvertDisplayToInternal(dblForce)
    End Function

    Public Function ConvertForceForDisplay(dblForce As Double) As Double
       'Purpose: Convert internal force value to the value shown to the user
        Return Force.ConvertInternalToDisplay(dblForce)
    End Function

#End Region

#Region "Load Unit Fields"

    ''' <summary>
    ''' The Windows path reads from the ini "Locale" section, and only AM and AP get a unit type
    ''' set.
    ''' </summary>
    Public Sub LoadUnitsForWin(globals As DalvirixGlobals)
        'Purpose: Loads and sets the various unit types.

        'Get the locale information from the ini file levels
        With globals
            ' The fallback Unknown is 0, which LoadUnits tests as Nothing to fall back to the
            ' internal unit.
            Dim intFlowUnits = SwEnum.Parse(Of FlowWaterUnits.Units)(.IniFile.ReadEntry("Locale", FLOW_UNIT_FIELD, "", False), FlowWaterUnits.Units.Unknown, False)
            Dim intPressureUnits = SwEnum.Parse(Of PressureUnits.Units)(.IniFile.ReadEntry("Locale", PRESSURE_UNIT_FIELD, "", False), PressureUnits.Units.Unknown, False)

            'Load the dalvirix units to the user or default level
            LoadUnits(intFlowUnits, intPressureUnits, .Region)

            'Load the AmUnitType
            If .Region = DalvirixRegion.AM Then
                ' Imperial is the fallback when no AM unit type can be read.
                Dim intAmUnitType = SwEnum.Parse(Of DalvirixAmUnitType)(.IniFile.ReadEntry("Locale", AM_UNIT_FIELD, "", False), DalvirixAmUnitType.Imperial, False)
                ' This runs after LoadUnits, and SetAmUnitType overwrites the flow water and
                ' pressure display units. So for AM, the saved FlowUnits and PressureUnits choices
                ' are replaced by the Imperial or Metric set.
                .AmUnitType = intAmUnitType
                ' SetAmUnitType also writes the unit type back to the ini file or web account, so
                ' loading saves the value it just read. A missing entry is saved as Imperial.
                SetAmUnitType(intAmUnitType, DalvirixRegion.AM)
            ElseIf globals.Region = DalvirixRegion.AP Then
                ' AP is always Metric, whatever is stored. SetAmUnitType then gives kPa pressure
                ' and replaces any saved flow or pressure choice.
                .AmUnitType = DalvirixAmUnitType.Metric
                SetAmUnitType(DalvirixAmUnitType.Metric, DalvirixRegion.AP)
            End If
        End With
    End Sub


    ''' <summary>
    ''' The web path reads the current user's account fields, and only AM gets a unit type set here.
    ''' </summary>
    Public Sub LoadUnitsForWeb(globals As DalvirixGlobals)
        'Purpose: Loads and sets the various unit types.

        With globals
            'Get the values for the current user
            Dim intFlowUnits = SwEnum.Parse(Of FlowWaterUnits.Units)(.CustomerInformationField(FLOW_UNIT_FIELD), FlowWaterUnits.Units.Unknown)
            Dim intPressureUnits = SwEnum.Parse(Of PressureUnits.Units)(.CustomerInformationField(PRESSURE_UNIT_FIELD), PressureUnits.Units.Unknown)

            'Load the dalvirix units to the user or default level
            LoadUnits(intFlowUnits, intPressureUnits, .Region)

            'LoadAmUnitType
            If globals.Region = DalvirixRegion.AM Then
                Dim intAmUnitType = SwEnum.Parse(Of DalvirixAmUnitType)(.CustomerInformationField(AM_UNIT_FIELD), DalvirixAmUnitType.Imperial)
                .AmUnitType = intAmUnitType
                SetAmUnitType(intAmUnitType, DalvirixRegion.AM)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Internal units depend only on the region. Display units are set here only for flow water and
    ''' pressure, and the rest keep their values until SetAmUnitType runs.
    ''' </summary>
    Private Sub LoadUnits(intFlowUnits As FlowWaterUnits.Units, intPressureUnits As PressureUnits.Units, intRegion As DalvirixRegion)
        'Purpose: Set the dalvirix units to either the user level or the default

        'Set the internal units
        Select Case intRegion
            Case DalvirixRegion.AM
                FlowWater.InternalUnit = FlowWaterUnits.Units.GPM
                FlowSteam.InternalUnit = FlowSteamUnits.Units.lbshr
                Pressure.InternalUnit = PressureUnits.Units.psi
                FlowCoefficient.InternalUnit = FlowCoefficientUnits.Units.Cv
                Velocity.InternalUnit = VelocityUnits.Units.fps
                Size.InternalUnit = SizeUnits.Units.in
                Area.InternalUnit = AreaUnits.Units.ft2
                FlowAir.InternalUnit = FlowAirUnits.Units.CFM
                VelocityAir.InternalUnit = VelocityAirUnits.Units.FPM
                Torque.InternalUnit = TorqueUnits.Units.inlbs
                Force.InternalUnit = ForceUnits.Units.lbf

            Case DalvirixRegion.AP
                FlowWater.InternalUnit = FlowWaterUnits.Units.ls
                FlowSteam.InternalUnit = FlowSteamUnits.Units.Kghr
                Pressure.InternalUnit = PressureUnits.Units.kPa
                FlowCoefficient.InternalUnit = FlowCoefficientUnits.Units.Kvs
                Velocity.InternalUnit = VelocityUnits.Units.ms
                Size.InternalUnit = SizeUnits.Units.mm
                Area.InternalUnit = AreaUnits.Units.m2
                FlowAir.InternalUnit = FlowAirUnits.Units.ls
                VelocityAir.InternalUnit = VelocityAirUnits.Units.ms
                Torque.InternalUnit = TorqueUnits.Units.Nm
                Force.InternalUnit = ForceUnits.Units.N
        End Select

        'Set the display units
        If intFlowUnits = Nothing Then
            FlowWater.DisplayUnit = FlowWater.InternalUnit
        Else
            FlowWater.DisplayUnit = intFlowUnits
        End If
        If intPressureUnits = Nothing Then
            Pressure.DisplayUnit = Pressure.InternalUnit
        Else
            Pressure.DisplayUnit = intPressureUnits
        End If

    End Sub


    ''' <summary>
    ''' This sets every display unit, including flow water and pressure, so it replaces what
    ''' LoadUnits chose for those two.
    ''' </summary>
    Public Sub SetAmUnitType(intAmUnitType As DalvirixAmUnitType, intRegion As DalvirixRegion)
        'Purpose: Sets the display units based on whether imperial or metric for the US
        If intAmUnitType = DalvirixAmUnitType.Imperial Then
            FlowWater.DisplayUnit = FlowWaterUnits.Units.GPM
            FlowSteam.DisplayUnit = FlowSteamUnits.Units.lbshr
            Pressure.DisplayUnit = PressureUnits.Units.psi
            FlowCoefficient.DisplayUnit = FlowCoefficientUnits.Units.Cv
            Velocity.DisplayUnit = VelocityUnits.Units.fps
            Size.DisplayUnit = SizeUnits.Units.in
            Area.DisplayUnit = AreaUnits.Units.ft2
            FlowAir.DisplayUnit = FlowAirUnits.Units.CFM
            VelocityAir.DisplayUnit = VelocityAirUnits.Units.FPM
            Torque.DisplayUnit = TorqueUnits.Units.inlbs
            Force.DisplayUnit = ForceUnits.Units.lbf
        Else
            FlowWater.DisplayUnit = FlowWaterUnits.Units.ls
            FlowSteam.DisplayUnit = FlowSteamUnits.Units.Kghr
            If intRegion = DalvirixRegion.AP Then
                Pressure.DisplayUnit = PressureUnits.Units.kPa
            Else
                ' Metric outside AP shows pressure in Pa, while AP shows kPa.
                Pressure.DisplayUnit = PressureUnits.Units.Pa
            End If
            FlowCoefficient.DisplayUnit = FlowCoefficientUnits.Units.Kvs
            Velocity.DisplayUnit = VelocityUnits.Units.ms
            Size.DisplayUnit = SizeUnits.Units.mm
            Area.DisplayUnit = AreaUnits.Units.m2
            FlowAir.DisplayUnit = FlowAirUnits.Units.ls
            VelocityAir.DisplayUnit = VelocityAirUnits.Units.ms
            Torque.DisplayUnit = TorqueUnits.Units.Nm
            Force.DisplayUnit = ForceUnits.Units.N
        End If

        ' With no current globals, only the display units change and nothing is saved.
        ' SaveFlowUnits and SavePressureUnits have no such check and need Current to be set.
        If DalvirixGlobals.Current IsNot Nothing Then
            DalvirixGlobals.Current.AmUnitType = intAmUnitType


            If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
                DalvirixGlobals.Current.IniFile.WriteEntry("Locale", AM_UNIT_FIELD, intAmUnitType.ToString)
            Else
                DalvirixGlobals.Current.SetWebUserAccountDatabaseField(AM_UNIT_FIELD, intAmUnitType.ToString)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The value is saved as the enum name, which is the text that LoadUnitsForWin and
    ''' LoadUnitsForWeb parse back.
    ''' </summary>
    Public Sub SaveFlowUnits(intUnits As FlowWaterUnits.Units)
        'Purpose: Save the locale units.
        If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
            DalvirixGlobals.Current.IniFile.WriteEntry("Locale", FLOW_UNIT_FIELD, intUnits.ToString)
        Else
            DalvirixGlobals.Current.SetWebUserAccountDatabaseField(FLOW_UNIT_FIELD, intUnits.ToString)
        End If
    End Sub


    ''' <summary>
    ''' The value is saved as the enum name, in the same store that SaveFlowUnits uses for the
    ''' current locale.
    ''' </summary>
    Public Sub SavePressureUnits(intUnits As PressureUnits.Units)
        'Purpose: Save the pressure units.
        If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
            DalvirixGlobals.Current.IniFile.WriteEntry("Locale", PRESSURE_UNIT_FIELD, intUnits.ToString)
        Else
            DalvirixGlobals.Current.SetWebUserAccountDatabaseField(PRESSURE_UNIT_FIELD, intUnits.ToString)
        End If
    End Sub

#End Region

End Class

#Region "Unit Support Classes"

#Region "AreaUnits"
''' <summary>
''' A value is kept in InternalUnit and shown in DisplayUnit. Both must be set to ft2 or m2 before
''' converting.
''' </summary>
Public Class AreaUnits

    'General conversion factors
    'http://www.unitconversion.org/area/square-inches-to-square-metres-conversion.html
    'http://www.unitconversion.org/area/square-feet-to-square-metres.html
    '1 ft2 = 144 in2
    '1 m2 = 10.76391 ft2
    '1 m2 = 1550.0031 in2

    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        'Cannot start with a number
        Unknown = 0
        ft2 = 1
        m2 = 2
    End Enum

    Public Function GetDisplayUnits() As String
        ' Chr(178) is the superscript two, so "ft2" shows as "ft²" and "m2" as "m²".
        Return DisplayUnit.ToString.Replace("2", Chr(178))
    End Function

    ''' <summary>
    ''' The factor runs from the display unit to the internal unit. With display m2 and internal
    ''' ft2, 1 gives about 10.764.
    ''' </summary>
    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        'Purpose: Convert the displayed value to the internal value
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    ''' <summary>
    ''' The factor runs from the internal unit to the display unit. When both are the same, the
    ''' value is returned unchanged.
    ''' </summary>
    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        'Purpose: Convert the internal value to the value for display
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        'Purpose: Provide a list of conversion factors
        'FROM ft2
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        Else
            Select Case intFromUnit
                Case Units.ft2
                    Select Case intToUnit
                        ' 1 ft = 0.3048 m, so 1 ft2 = 0.3048 × 0.3048 = 0.09290304 m2. 10 ft2
                        ' gives 0.929 m2.
                        Case Units.m2 : Return 0.09290304
                    End Select
            End Select
            ' Only the forward direction of each pair is listed, and the reverse comes from this
            ' line as 1/factor. Any pair that reaches here must have one direction listed above,
            ' or the two calls keep calling each other. When adding a unit, list it against every
            ' existing unit in one direction. For example, m2 to ft2 gives 1 / 0.09290304 ≈
            ' 10.764.
            Return 1 / GetConversionFactor(intToUnit, intFromUnit)
        End If
    End Function

End Class
#End Region


#Region "FlowAirUnits"

''' <summary>
''' A value is kept in InternalUnit and shown in DisplayUnit. Both must be set to CFM or ls before
''' converting.
''' </summary>
Public Class FlowAirUnits
    'General conversion factors
    'http://www.unitconversion.org/volume-flow-rate/cubic-centimeters-per-second-to-cubic-feet-per-minute-conversion.html

    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        'Cannot start with a number
        Unknown = 0
        CFM = 1
        ls = 2
    End Enum

    Public Function GetDisplayUnits() As String
        If DisplayUnit = Units.ls Then
            ' Any unit other than ls, including Unknown, is labelled CFM.
            Return "l/s"
        Else
            Return "CFM"
        End If
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        'Purpose: Convert the displayed value to the internal value
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        'Purpose: Convert the internal value to the value for display
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        'Purpose: Provide a list of conversion factors
        'FROM CFM conversion factors
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        Else
            Select Case intFromUnit
                Case Units.CFM
                    Select Case intToUnit
                        ' 1 ft3 = 28.316846 l, and dividing by 60 s gives 0.4719474 l/s. 100 CFM
                        ' gives about 47.19 l/s.
                        Case Units.ls : Return 0.4719474
                    End Select
            End Select
            Return 1 / GetConversionFactor(intToUnit, intFromUnit)
        End If
    End Function

End Class
#End Region


#Region "ForceUnits"

''' <summary>
''' A value is kept in InternalUnit and shown in DisplayUnit. Both must be set to lbf or N before
''' converting.
''' </summary>
Public Class ForceUnits

    'General conversion factors
    'http://www.unitconversion.org/force/pounds-force-to-newton-conversion.html

    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        'Cannot start with a number
        Unknown = 0
        lbf = 1
        N = 2
    End Enum

    Public Function GetDisplayUnits() As String
        ' The enum name is shown as it stands: "lbf" or "N", and "Unknown" if the unit was never
        ' set.
        Return DisplayUnit.ToString
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        'Purpose: Convert the displayed value to the internal value
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        'Purpose: Convert the internal value to the value for display
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        'Purpose: Provide a list of conversion factors
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        Else
            Select Case intFromUnit
                Case Units.lbf
                    Select Case intToUnit
                        ' 10 lbf gives about 44.48 N, and 1 N gives about 0.2248 lbf through the
                        ' reverse.
                        Case Units.N : Return 4.448222
                    End Select
            End Select
            Return 1 / GetConversionFactor(intToUnit, intFromUnit)
        End If
    End Function

End Class
#End Region


#Region "TorqueUnits"

''' <summary>
''' A value is kept in InternalUnit and shown in DisplayUnit. Both must be set to inlbs or Nm before
''' converting.
''' </summary>
Public Class TorqueUnits

    'General conversion factors
    'http://www.unitconversion.org/torque/inch-pounds-to-newton-meters-conversion.html
    '1 in-lb = 0.1129848 Nm

    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        'Cannot start with a number
        Unknown = 0
        inlbs = 1
        Nm = 2
    End Enum

    Public Function GetDisplayUnits() As String
        ' Any unit other than Nm, including Unknown, is labelled in-lbs.
        If DisplayUnit = Units.Nm Then
            Return "Nm"
        Else
            Return "in-lbs"
        End If
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        'Purpose: Convert the displayed value to the internal value
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        'Purpose: Convert the internal value to the value for display
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        'Purpose: Provide a list of conversion factors
        'FROM the inlbs value 
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        Else
            Select Case intFromUnit
                Case Units.inlbs
                    Select Case intToUnit
                        ' 100 in-lbs gives about 11.30 Nm, and 1 Nm gives about 8.851 in-lbs
                        ' through the reverse.
                        Case Units.Nm : Return 0.1129848
                    End Select
            End Select
            Return 1 / GetConversionFactor(intToUnit, intFromUnit)
        End If
    End Function

End Class
#End Region


#Region "VelocityAirUnits"

''' <summary>
''' A value is kept in InternalUnit and shown in DisplayUnit. Both must be set to FPM or ms before
''' converting.
''' </summary>
Public Class VelocityAirUnits
    'General conversion factors
    'http://www.unitconversion.org/velocity/feet-per-minute-to-meters-per-second-conversion.html

    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        'Cannot start with a number
        Unknown = 0
        FPM = 1
        ms = 2
    End Enum

    Public Function GetDisplayUnits() As String
        ' Any unit other than ms, including Unknown, is labelled FPM.
        If DisplayUnit = Units.ms Then
            Return "m/s"
        Else
            Return "FPM"
        End If
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        'Purpose: Convert the displayed value to the internal value
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        'Purpose: Convert the internal value to the value for display
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        'Purpose: Provide a list of conversion factors
        'FROM the FPM value 
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        Else
            Select Case intFromUnit
                Case Units.FPM
                    Select Case intToUnit
                        ' 0.3048 m per ft divided by 60 s gives 0.00508. 1000 FPM gives 5.08 m/s,
                        ' and 1 m/s gives about 196.85 FPM.
                        Case Units.ms : Return 0.00508
                    End Select
            End Select
            Return 1 / GetConversionFactor(intToUnit, intFromUnit)
        End If
    End Function
End Class

#End Region

#End Region
