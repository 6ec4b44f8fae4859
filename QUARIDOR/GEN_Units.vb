' Converts values between named units and SI. Factor_Unit picks a per-type Factor_ function by
' unit type, and that function returns how many SI base units one of the given unit is worth.
' Shift_Unit supplies the additive offset that temperature, date and logarithmic types also need.
' Get_UnitType and IsUnitValid classify a unit string, Get_Unit gives a type's default unit, and
' Test_Date_Numeric with localDateTimeFormat vets display format strings. Several functions take
' the unit ByRef and rewrite the caller's string (for example "barg" to "bar", or a failed special
' unit to "m3"), and several special units read shared state in GEN_Defaut, TPF_Defaut, DISP and
' DAQ, so that state must be filled before such a conversion is asked for. Option Compare Text
' makes every Select Case on these strings ignore letter case, so "kg" matches "Kg".
Option Compare Text
Option Explicit On
Module GEN_Units

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Angle(ByRef unit As String) As Double
        ' Returns radians per unit: "degree" gives π/180 ≈ 0.0174533, so 90 degree is about 1.5708
        ' rd. An unlisted unit leaves the return value at its Double default of 0, as in the other
        ' per-type Factor_ functions.
        Select Case unit
            Case "degree"
                Factor_Angle = 3.14159265358979 / 180
            Case "rd"
                Factor_Angle = 1
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Capacitance(ByRef unit As String) As Double
        ' Farads per unit: nano is 1e-9 and pico is 1e-12.
        Select Case unit
            Case "Farad"
                Factor_Capacitance = 1
            Case "nanoFarad"
                Factor_Capacitance = 1.0E-09
            Case "picoFarad"
                Factor_Capacitance = 0.000000000001
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Compressibility(ByRef unit As String) As Double
        ' Per-pascal value of each compressibility unit, the reciprocal of the pascals in the
        ' pressure unit: "1/bar" is 1/100000 = 1e-5, "1/mbar" is 1/100 = 0.01 and "1/psi" is
        ' 1/6894.757 ≈ 1.4504e-4.
        Select Case unit
            Case "1/Pa"
                Factor_Compressibility = 1
            Case "1/kPa"
                Factor_Compressibility = 0.001
            Case "1/MPa"
                Factor_Compressibility = 0.000001
            Case "1/khPa"
                Factor_Compressibility = 0.00001
            Case "1/bar"
                Factor_Compressibility = 0.00001
            Case "1/mbar"
                Factor_Compressibility = 0.01
            Case "1/psi"
                Factor_Compressibility = 0.00014503774389728312
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Density(ByRef unit As String) As Double
        ' kg/m3 per unit: "g/cm3" is 1000 because 0.001 kg / 1e-6 m3 = 1000, and "g/l" equals 1
        ' kg/m3.
        Select Case unit
            Case "Kg/m3"
                Factor_Density = 1.00000000000000
            Case "g/cm3"
                Factor_Density = 1000.00000000000
            Case "g/m3"
                Factor_Density = 0.00100000000000
            Case "g/l"
                Factor_Density = 1.00000000000000
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Diffusion(ByRef unit As String) As Double
        ' m2/s per unit; one cm2 is 1e-4 m2.
        Select Case unit
            Case "cm2/s"
                Factor_Diffusion = 0.0001
            Case "m2/s"
                Factor_Diffusion = 1.0
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_FlowRate(ByRef unit As String) As Double
        ' m3/s per unit, built by successive divisions: "m3/hour" is 1/36/100 = 1/3600, and
        ' "ml/min" is 1/1000/1000/60 ≈ 1.667e-8. The ml and cm3 cases share the same factors.
        Select Case unit
            Case "m3/s"
                Factor_FlowRate = 1.0#
            Case "m3/hour"
                Factor_FlowRate = 1.0# / 36.0# / 100.0#
            Case "m3/day"
                Factor_FlowRate = 1.0# / 24# / 3600
            Case "liter/sec"
                Factor_FlowRate = 1.0# / 1000.0#
            Case "liter/min"
                Factor_FlowRate = 1.0# / 1000.0# / 60#
            Case "liter/hour"
                Factor_FlowRate = 1.0# / 1000.0# / 60.0# / 60.0#
            Case "ml/s"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0#
            Case "ml/min"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 60.0
            Case "ml/hour"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 36.0# / 100.0#
            Case "cm3/s"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0#
            Case "cm3/min"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 60.0
            Case "cm3/hour"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 36.0# / 100.0#
            Case "mm3/s"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 1000.0#
            Case "mm3/min"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 1000.0# / 60.0
            Case "mm3/hour"
                Factor_FlowRate = 1.0# / 1000.0# / 1000.0# / 1000.0# / 36.0# / 100.0#
            Case "Reynolds"
                ' "Reynolds" uses the reference flow rate GEN_Info.Ref_Reynolds_SI, taken as m3/s.
                ' A value below 1e-30 counts as unset: a message box is shown, the caller's unit
                ' is rewritten to "m3/s" through ByRef, and 1 is returned so the value passes
                ' through unchanged.
                If GEN_Defaut.GEN_Info.Ref_Reynolds_SI < 1 * 10 ^ -30 Then
                    MsgBox("parameters for Reynolds calculation are not defined (porosity)")
                    unit = "m3/s"
                    Factor_FlowRate = 1
                Else
                    Factor_FlowRate = GEN_Defaut.GEN_Info.Ref_Reynolds_SI ' m3/s
                End If
            ' "no-dim" only shows a message and returns 1; unlike the Reynolds failure, the unit
            ' string is left as it was.
            Case "no-dim"
                Factor_FlowRate = 1
                MsgBox("error: adim cannot be used as unit")
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_FlowRate_m(ByRef unit As String) As Double
        ' kg/s per unit; for example, "g/hour" is 1/1000/60/60 ≈ 2.778e-7.
        Select Case unit
            Case "g/s"
                Factor_FlowRate_m = 1.0# / 1000.0#
            Case "Kg/s"
                Factor_FlowRate_m = 1.0#
            Case "mg/s"
                Factor_FlowRate_m = 1 / 1000000
            Case "g/min"
                Factor_FlowRate_m = 1.0# / 1000.0# / 60.0#
            Case "Kg/min"
                Factor_FlowRate_m = 1.0# / 60.0#
            Case "mg/min"
                Factor_FlowRate_m = 1.0# / 1000.0# / 60.0# / 1000.0#
            Case "g/hour"
                Factor_FlowRate_m = 1.0# / 1000.0# / 60.0# / 60.0#
            Case "Kg/hour"
                Factor_FlowRate_m = 1.0# / 60.0# / 60.0#
            Case "mg/hour"
                Factor_FlowRate_m = 1.0# / 1000.0# / 60.0# / 60.0# / 1000.0#
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Fluid_Level(ByRef unit As String) As Double
        ' Fraction per unit: "frac." and the format-like "0.00" both mean a plain fraction, and
        ' "%" divides by 100, so 35 % becomes 0.35.
        Select Case unit
            Case "frac.", "0.00"
                Factor_Fluid_Level = 1
            Case "%"
                Factor_Fluid_Level = 0.01
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_IFT(ByRef unit As String) As Double
        ' N/m per unit: one dyn/cm equals one mN/m, which is 1e-3 N/m.
        Select Case unit
            Case "dyn/cm"
                Factor_IFT = 10 ^ -3

            Case "N/m"
                Factor_IFT = 1
            Case "mN/m"
                Factor_IFT = 10 ^ -3
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Intensity(ByRef unit As String) As Double
        ' Amperes per unit.
        Select Case unit
            Case "A"
                Factor_Intensity = 1.00000000000000
            Case "mA"
                Factor_Intensity = 0.00100000000000
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Inverse_Length(ByRef unit As String) As Double
        ' Per-metre value of each 1/length unit, the reciprocal of the metres in the length:
        ' "1/cm" is 1/0.01 = 100 and "1/foot" is 1/0.3048 ≈ 3.2808.
        Select Case unit

            Case "1/nano"
                Factor_Inverse_Length = 1 / 0.000000001
            Case "1/micron"
                Factor_Inverse_Length = 1000000
            Case "1/cm"
                Factor_Inverse_Length = 1 / 0.01
            Case "1/dm"
                Factor_Inverse_Length = 1 / 0.1
            Case "1/mm"
                Factor_Inverse_Length = 1 / 0.001
            Case "1/m"
                Factor_Inverse_Length = 1
            Case "1/km"
                Factor_Inverse_Length = 1 / 1000.0
            Case "1/inch"
                Factor_Inverse_Length = 1 / 0.0254
            Case "1/foot"
                Factor_Inverse_Length = 1 / 0.3048
            Case "1/adim"
                ' "1/adim" divides by GEN_Info.RefLength_SI. When that is not above 1e-100, a
                ' message box is shown and the factor stays 0, because nothing is assigned.
                If GEN_Defaut.GEN_Info.RefLength_SI > 1 * 10 ^ -100 Then
                    Factor_Inverse_Length = 1 / GEN_Defaut.GEN_Info.RefLength_SI ' m
                Else
                    MsgBox("error: sample length is not defined")
                End If
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Inverse_Pressure(ByRef unit As String) As Double
        ' Per-pascal value of each inverse-pressure unit, the reciprocal of Factor_Pressure's
        ' constant for the matching unit: "1/khPa" is 1/1000/100 = 1e-5 against khPa's 1e5, and
        ' "1/(Kg/cm2)" is 1/98066.5.
        Select Case unit
            Case "1/Pa"
                Factor_Inverse_Pressure = 1
            Case "1/kPa"
                Factor_Inverse_Pressure = 1 / 1000.0#
            Case "1/khPa"
                Factor_Inverse_Pressure = 1 / 1000.0# / 100.0#
            Case "1/MPa"
                Factor_Inverse_Pressure = 1 / 1000000.0#
            Case "1/bar"
                Factor_Inverse_Pressure = 1 / 100000.0#
            Case "1/mbar"
                Factor_Inverse_Pressure = 0.01
            Case "1/psi"
                Factor_Inverse_Pressure = 1# / 6894.757
            Case "1/(Kg/cm2)"
                Factor_Inverse_Pressure = 1 / 98066.5
            Case "1/cm_Hg"
                Factor_Inverse_Pressure = 1 / 1333.22
            ' "no-dim" shows a message and returns 1 without changing the unit.
            Case "no-dim"
                Factor_Inverse_Pressure = 1
                MsgBox("error: adim cannot be used as unit")
        End Select
    End Function

    ' -------------------------------------------------------------------------------------------- 
    Function Factor_inverse_Section(ByRef unit As String) As Double
        ' Per-square-metre value of each 1/area unit, the reciprocal of Factor_Section:
        ' "1/micron2" is 1e12 because a square micron is 1e-12 m2, and "1/inch2" is 1/0.00064516 ≈
        ' 1550.
        Select Case unit
            Case "1/micron2"
                Factor_inverse_Section = 1000000000000.0#

            Case "1/mm2"
                Factor_inverse_Section = 1000000.0#
            Case "1/cm2"
                Factor_inverse_Section = 10000.0#
            Case "1/dm2"
                Factor_inverse_Section = 10 ^ 2
            Case "1/m2"
                Factor_inverse_Section = 1.0#
            Case "1/km2"
                Factor_inverse_Section = 0.000001
            Case "1/inch2"
                Factor_inverse_Section = 1# / 0.00064516
            Case "1/foot2"
                Factor_inverse_Section = 1# / 0.09290304
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_inverse_Time(ByRef unit As String) As Double
        ' Per-second value of each 1/time unit: "1/hour" is 1/3600, and "1/year" uses a 365.25-day
        ' year, giving 1/31557600 ≈ 3.169e-8.
        Select Case unit
            Case "1/ms"
                Factor_inverse_Time = 1000
            Case "1/s"
                Factor_inverse_Time = 1
            Case "1/min"
                Factor_inverse_Time = 1 / 60
            Case "1/hour"
                Factor_inverse_Time = 1 / 60 / 60
            Case "1/day"
                Factor_inverse_Time = 1 / 60 / 60 / 24
            Case "1/year"
                Factor_inverse_Time = 1# / 365.25 / 24# / 60 / 60
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_inverse_Volume(ByRef unit As String) As Double
        ' Per-cubic-metre value of each 1/volume unit: "1/cm3" is 1/(1e-9 × 1000) = 1e6, "1/dm3"
        ' and "1/liter" are both 1000, and "1/foot3" is 1/0.3048³ = 1/0.028316846592.
        Select Case unit
            Case "1/micron3"
                Factor_inverse_Volume = 1 / 0.000000000000000001
            Case "1/mm3"
                Factor_inverse_Volume = (1 / 0.000000001)
            Case "1/cm3"
                Factor_inverse_Volume = (1 / (0.000000001 * 1000))
            Case "1/dm3"
                Factor_inverse_Volume = (1 * 1000)
            Case "1/liter"
                Factor_inverse_Volume = (1 * 1000)
            Case "1/ml"
                Factor_inverse_Volume = (1 / 0.000001)
            Case "1/m3"
                Factor_inverse_Volume = 1.0#
            Case "1/inch3"
                Factor_inverse_Volume = 1# / (0.0254 * 0.0254 * 0.0254)
            Case "1/foot3"
                Factor_inverse_Volume = 1# / 0.028316846592
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Length(ByRef unit As String) As Double
        ' Metres per unit. The dimensionless case scales by a stored reference length instead of a
        ' fixed constant.
        Select Case unit
            Case "cm"
                Factor_Length = 0.01
            Case "dm"
                Factor_Length = 0.1
            Case "m"
                Factor_Length = 1
            Case "inch"
                Factor_Length = 0.0254
            Case "km"
                Factor_Length = 1000.0#
            Case "foot"
                Factor_Length = 0.3048
            Case "mm"
                Factor_Length = 0.001
            Case "micron"
                Factor_Length = 0.000001
            Case "nano"
                Factor_Length = 0.000000001
            Case "no-dim" 'or "none"
                ' "no-dim" counts in multiples of a reference length. GEN_Info.RefLength_SI is
                ' used when it is above 1e-100, otherwise Sample.Length_SI when positive; with a
                ' 0.05 m reference, 2 no-dim is 0.1 m. If neither is set, a message box is shown
                ' and the factor stays 0.
                If GEN_Defaut.GEN_Info.RefLength_SI > 1 * 10 ^ -100 Then
                    Factor_Length = GEN_Defaut.GEN_Info.RefLength_SI ' m
                ElseIf GEN_Defaut.Sample.Length_SI > 0 Then
                    Factor_Length = GEN_Defaut.Sample.Length_SI
                Else
                    MsgBox("error: sample length is not defined")
                End If
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Mass(ByRef unit As String) As Double
        ' Kilograms per unit.
        Select Case unit
            Case "g"
                Factor_Mass = 0.001
            Case "Kg"
                Factor_Mass = 1
            Case "mg"
                Factor_Mass = 0.000001
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Permeability(ByRef unit As String) As Double
        ' Square metres per unit. One darcy is 9.869233e-13 m2, and each prefix step down (milli,
        ' micro, nano, pico, femto) divides by 1000, so "mdarcy" is 9.869233e-16.
        Select Case unit
            Case "femtodarcy"
                Factor_Permeability = 9.86923300000141E-28

            Case "darcy"
                Factor_Permeability = 9.86923300000141E-13
            Case "mdarcy"
                Factor_Permeability = 9.86923300000141E-16
            Case "microdarcy"
                Factor_Permeability = 9.869233000001411E-19
            Case "nanodarcy"
                Factor_Permeability = 9.86923300000141E-22
            Case "picodarcy"
                Factor_Permeability = 9.86923300000141E-25
            Case "m2"
                Factor_Permeability = 1
            Case "m/s"
                Factor_Permeability = 1.02E-07
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Porosity(ByRef unit As String) As Double
        ' Same fraction rule as Factor_Fluid_Level: "%" gives 0.01, while "frac." and "0.00" give
        ' 1.
        Select Case unit
            Case "frac.", "0.00"
                Factor_Porosity = 1
            Case "%"
                Factor_Porosity = 0.01
        End Select
    End Function
    ''' <summary>
    ''' Pascals per unit. Factor_Inverse_Pressure holds the reciprocals and Factor_Pressure_square
    ''' the squares of these same constants, and Get_UnitType and IsUnitValid list the names, so a
    ''' new pressure unit has to appear in all of them to convert consistently.
    ''' </summary>
    Function Factor_Pressure(ByRef unit As String) As Double
        Select Case unit
            Case "Pa" ' Pascal
                Factor_Pressure = 1
            Case "kPa" ' Kilopascal
                Factor_Pressure = 1 * 1000
            Case "khPa" ' Kilohectopascal
                Factor_Pressure = 1 * 1000 * 100
            Case "MPa" ' Megapascal
                Factor_Pressure = 1 * 1000000
            Case "bar" ' Bar
                Factor_Pressure = 1 * 100000
            Case "mbar" ' Millibar
                Factor_Pressure = 1 * 100
            Case "psi" ' Lb per squaire inch
                Factor_Pressure = 1 * 6894.757
            Case "Kg/cm2"
                Factor_Pressure = 1 * 98066.5
            Case "cm_Hg" ' Millimeter to mercury barometer
                Factor_Pressure = 1 * 1333.22
            ' "no-dim" shows a message and returns 1, leaving the unit unchanged.
            Case "no-dim"
                Factor_Pressure = 1
                MsgBox("error: adim cannot be used as unit")
        End Select
    End Function

    ''' <summary>
    ''' Square pascals per unit, each the square of the Factor_Pressure constant: "bar2" is 100000²
    ''' = 1e10 and "psi2" is 6894.757² ≈ 4.754e7. The ^ binds tighter than *, so only the constant
    ''' is squared.
    ''' </summary>
    Function Factor_Pressure_square(ByRef unit As String) As Double
        Select Case unit
            Case "Pa2" ' Pascal
                Factor_Pressure_square = 1
            Case "kPa2" ' Kilopascal
                Factor_Pressure_square = 1 * 1000 ^ 2
            Case "khPa2" ' Kilohectopascal
                Factor_Pressure_square = 1 * (1000 * 100) ^ 2
            Case "MPa2" ' Megapascal
                Factor_Pressure_square = 1 * 1000000 ^ 2
            Case "bar2" ' Bar
                Factor_Pressure_square = 1 * 100000 ^ 2
            Case "mbar2" ' Millibar
                Factor_Pressure_square = 1 * 100 ^ 2
            Case "psi2" ' Lb per squaire inch
                Factor_Pressure_square = 1 * 6894.757 ^ 2
            Case "(Kg/cm2)2"
                Factor_Pressure_square = 1 * 98066.5 ^ 2
            Case "cm_Hg2" ' Millimeter to mercury barometer
                Factor_Pressure_square = 1 * 1333.22 ^ 2
            Case "no-dim"
                Factor_Pressure_square = 1
                MsgBox("error: adim cannot be used as unit")
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Resistance(ByRef unit As String) As Double
        ' Ohms per unit.
        Select Case unit
            Case "ohm", ""
                Factor_Resistance = 1.00000000000000
                ' An empty unit is accepted as ohm, and the caller's string is rewritten to "ohm"
                ' through ByRef so later lookups see a named unit.
                unit = "ohm"
            Case "mohm"
                Factor_Resistance = 0.00100000000000
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Saturation(ByRef unit As String) As Double
        Select Case unit
            Case "frac.", "0.00", ""
                Factor_Saturation = 1
                ' An empty unit counts as a plain fraction, and the caller's string becomes
                ' "frac." through ByRef.
                unit = "frac."
            Case "%"
                Factor_Saturation = 0.01
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Section(ByRef unit As String) As Double
        ' Square metres per unit, each the square of the Factor_Length constant: "inch2" is
        ' 0.0254² = 0.00064516 and "km2" is 1000² = 1e6.
        Select Case unit
            Case "micron2"
                Factor_Section = 0.000000000001
            Case "mm2"
                Factor_Section = 0.000001
            Case "cm2"
                Factor_Section = 0.0001
            Case "dm2"
                Factor_Section = 10 ^ -2
            Case "m2"
                Factor_Section = 1.0#
            Case "km2"
                Factor_Section = 1000000.0#
            Case "inch2"
                Factor_Section = 0.00064516
            Case "foot2"
                Factor_Section = 0.09290304
        End Select
    End Function


    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Speed(ByRef unit As String) As Double
        ' Radians per second per unit: "rpm" and "tour/min" are one turn of 2π per 60 s, about
        ' 0.10472.
        Select Case unit
            Case "rd/s"
                Factor_Speed = 1
            Case "rpm", "tour/min"
                Factor_Speed = 2 * 3.14159265358979 / 60
        End Select
    End Function
    ' -------------------------------------------------------------------------------------------- 
    Function Factor_Temperature(ByRef unit As String) As Double
        ' Scale part of a conversion to Celsius. With the offsets from Shift_Temperature, (value +
        ' shift) × factor gives Celsius: 212 Farenheit becomes (212 − 32) × 5/9 = 100, and 671.67
        ' Rankine becomes (671.67 − 491.67) × 5/9 = 100.
        Select Case unit
            Case "Celsius"
                Factor_Temperature = 1
            Case "Farenheit"
                Factor_Temperature = 5 / 9
            Case "Kelvin"
                Factor_Temperature = 1
            Case "Rankine"
                Factor_Temperature = 5 / 9
        End Select
    End Function
    '----------------------------------------------------------------------------------------------------------
    Function Factor_Time(ByRef unit As String) As Double
        ' Seconds per unit. "year" is 365.25 days, 31,557,600 s, and "date" is one day, 86,400 s,
        ' for values counted in days.
        Select Case unit
            Case "ms"
                Factor_Time = 0.001
            Case "s"
                Factor_Time = 1
            Case "min"
                Factor_Time = 60
            Case "hour"
                Factor_Time = 3600
            Case "day"
                Factor_Time = 3600 * 24
            Case "year"
                Factor_Time = 3600 * 24 * 365.25
            Case "adim (PoreVol)"
                ' "adim (PoreVol)" counts time in pore volumes passed. Only in the "Dispersion"
                ' category, with a positive Sample.PoreVolume_SI and a positive DISP.Q_SI, is the
                ' factor PoreVolume_SI / Q_SI; for example, 2e-5 m3 at 1e-8 m3/s gives 2000 s per
                ' unit. Every other case returns 1 without a message.
                If GEN_Defaut.GEN_Info.Categorie = "Dispersion" Then
                    If GEN_Defaut.Sample.PoreVolume_SI > 0 And DISP.Q_SI > 0 Then
                        Factor_Time = GEN_Defaut.Sample.PoreVolume_SI / DISP.Q_SI
                    Else
                        Factor_Time = 1
                    End If
                Else
                    Factor_Time = 1
                End If

            ' A date is a day count; Shift_Time supplies the zero offset that goes with this
            ' factor.
            Case "date"
                Factor_Time = (3600 * 24)
            ' "no-dim" shows a message and returns 1 with the unit left unchanged.
            Case "no-dim"
                Factor_Time = 1
                MsgBox("error: adim cannot be used as unit")
        End Select
    End Function
    '----------------------------------------------------------------------------------------------------------
    Function Factor_Unit(ByRef unit_type As String, ByRef unit As String) As Double

        ' Dispatches on the unit type to the matching per-type Factor_ function. The caller's unit
        ' is passed ByRef, so a rewrite made there (such as "Reynolds" falling back to "m3/s")
        ' reaches the caller. "", "none" and unknown types return 1, so a 0 result can come only
        ' from the per-type function.
        Select Case unit_type
            Case ""
                Factor_Unit = 1
            Case "none"
                Factor_Unit = 1
            Case "angle"
                Factor_Unit = Factor_Angle(unit)
            Case "capacitance"
                Factor_Unit = Factor_Capacitance(unit)
            Case "diffusion"
                Factor_Unit = Factor_Diffusion(unit)
            Case "density"
                Factor_Unit = Factor_Density(unit)
            Case "flowrate"
                Factor_Unit = Factor_FlowRate(unit)
            Case "flowrate_m"
                Factor_Unit = Factor_FlowRate_m(unit)
            ' "fluid level" and "length fraction" share the fraction factors.
            Case "fluid level", "length fraction"
                Factor_Unit = Factor_Fluid_Level(unit)
            Case "IFT"
                Factor_Unit = Factor_IFT(unit)
            Case "intensity"
                Factor_Unit = Factor_Intensity(unit)
            Case "inverse_length"
                Factor_Unit = Factor_Inverse_Length(unit)
            Case "inverse_pressure"
                Factor_Unit = Factor_Inverse_Pressure(unit)
            Case "inverse_time"
                Factor_Unit = Factor_inverse_Time(unit)
            Case "inverse_section"
                Factor_Unit = Factor_inverse_Section(unit)
            Case "inverse_volume"
                Factor_Unit = Factor_inverse_Volume(unit)
            Case "length"
                Factor_Unit = Factor_Length(unit)
            ' "depth" uses the same metre factors as "length".
            Case "depth"
                Factor_Unit = Factor_Length(unit)
            ' Log types return 1 because their unit change is an additive shift of the logarithm,
            ' supplied by Shift_Unit through Shift_Log_Length or Shift_Log_Pressure.
            Case "log(length)"
                Factor_Unit = 1
            Case "log(pressure)"
                Factor_Unit = 1
            Case "mass"
                Factor_Unit = Factor_Mass(unit)
            Case "permeability"
                Factor_Unit = Factor_Permeability(unit)
            Case "porosity"
                Factor_Unit = Factor_Porosity(unit)
            Case "pressure"
                Factor_Unit = Factor_Pressure(unit)
            Case "pressure_square"
                Factor_Unit = Factor_Pressure_square(unit)
            Case "resistance"
                Factor_Unit = Factor_Resistance(unit)
            Case "saturation"
                Factor_Unit = Factor_Saturation(unit)
            Case "section"
                Factor_Unit = Factor_Section(unit)
            Case "speed"
                Factor_Unit = Factor_Speed(unit)
            Case "temperature"
                Factor_Unit = Factor_Temperature(unit)
            Case "viscosity"
                Factor_Unit = Factor_Viscosity(unit)
            Case "voltage"
                Factor_Unit = Factor_Voltage(unit)
            Case "volume"
                Factor_Unit = Factor_Volume(unit)
            ' "time_with_PoreVolume" shares the time factors, including the "adim (PoreVol)" case.
            Case "time", "time_with_PoreVolume"
                Factor_Unit = Factor_Time(unit)
            Case "concentration"
                Factor_Unit = Factor_Concentration(unit)
            Case "inverse_concentration"
                Factor_Unit = Factor_inverse_Concentration(unit)
            Case "mass_fraction"
                Factor_Unit = Factor_Mass_Fraction(unit)
            ' An unknown type shows its name in a message box and falls back to 1, leaving the
            ' value unscaled.
            Case Else
                MsgBox("error in unit " & unit_type)
                Factor_Unit = 1
        End Select

    End Function

    '---------------------------------------------------------------------------------------------------------
    Function Factor_Viscosity(ByRef unit As String) As Double
        ' Pa·s per unit; centipoise equals mPa·s, which is 0.001 Pa·s.
        Select Case unit
            Case "Pa.s"
                Factor_Viscosity = 1
            Case "cP"
                Factor_Viscosity = 0.001
            Case "mPa.s"
                Factor_Viscosity = 0.001
        End Select
    End Function

    '---------------------------------------------------------------------------------------------------------
    Function Factor_Voltage(ByRef unit As String) As Double
        ' Volts per unit.
        Select Case unit
            Case "volt"
                Factor_Voltage = 1
            Case "mvolt"
                Factor_Voltage = 0.001
        End Select
    End Function
    '---------------------------------------------------------------------------------------------------------
    Function Factor_Volume(ByRef unit As String) As Double
        ' msg collects any failure. An unset String compares equal to "" in VB, so the closing
        ' check acts only when a case wrote a message.
        Dim msg As String

        ' m3 per unit: "cm3" and "ml" share 1e-6, and "dm3" and "liter" share 1e-3.
        Select Case unit ' cm3 ET ml 
            Case "micron3"
                Factor_Volume = 0.000000000000000001#

            Case "mm3"
                Factor_Volume = 0.000000001
            Case "cm3"
                Factor_Volume = 0.000001
            Case "dm3"
                Factor_Volume = 0.000001 * 1000
            Case "liter"
                Factor_Volume = 0.000001 * 1000
            Case "ml"
                Factor_Volume = 0.000001
            Case "m3"
                Factor_Volume = 1
            Case "inch3"
                Factor_Volume = 0.0254 * 0.0254 * 0.0254
            Case "foot3"
                Factor_Volume = 0.3048 * 0.3048 * 0.3048
            Case "PoreVol"
                ' "PoreVol" counts in sample pore volumes: the factor is Sample.PoreVolume_SI when
                ' above 1e-100, so 0.5 PoreVol of a 2e-5 m3 pore volume is 1e-5 m3.
                If GEN_Defaut.Sample.PoreVolume_SI > 1 * 10 ^ -100 Then
                    Factor_Volume = GEN_Defaut.Sample.PoreVolume_SI
                Else
                    msg = "error: sample pore volume is not defined"
                End If
            Case "OOIP"
                msg = ""
                ' A zero pore volume sets msg first, and that blocks both oil branches below. The
                ' Else branch then builds an "error" message that joins the pore-volume line with
                ' the fluid-names line.
                If GEN_Defaut.Sample.PoreVolume_SI = 0.0 Then msg = vbCrLf & "sample pore volume is not defined"
                If GEN_Defaut.NonRefFluid.Name = "oil" And msg = "" Then
                    ' When the non-reference fluid is named oil, the factor is PoreVolume_SI × (1
                    ' − SatInit_SI − SatImmobile_SI): with 2e-5, 0.2 and 0.1 this is 1.4e-5 m3.
                    ' Option Compare Text lets "Oil" match too.
                    Factor_Volume = GEN_Defaut.Sample.PoreVolume_SI * (1.0# - TPF_Defaut.TPF_flow.SatInit_SI - TPF_Defaut.TPF_flow.SatImmobile_SI)
                    ' A zero result, for example when SatInit_SI + SatImmobile_SI = 1, is reported
                    ' instead of returned.
                    If Factor_Volume = 0 Then msg = "no oil in place, see initial saturation."
                ElseIf GEN_Defaut.RefFluid.Name = "oil" And msg = "" Then
                    ' When the reference fluid is named oil, the factor is PoreVolume_SI ×
                    ' SatInit_SI, for example 2e-5 × 0.8 = 1.6e-5 m3.
                    Factor_Volume = GEN_Defaut.Sample.PoreVolume_SI * TPF_Defaut.TPF_flow.SatInit_SI
                    If Factor_Volume = 0 Then msg = "no oil in place, see initial saturation."
                Else
                    msg = "error" & msg
                    msg = msg & vbCrLf & "no oil in place, see fluid names."
                End If
            Case "no-dim"
                msg = "error: adim cannot be used as unit"
        End Select
        ' A recorded failure is shown once. The caller's unit is then rewritten to "m3" through
        ' ByRef and 1 is returned, so the value is read as already being in m3.
        If msg <> "" Then
            MsgBox(msg)
            unit = "m3"
            Factor_Volume = 1
        End If

    End Function

    '-------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Get_Unit(ByRef Unittype As String, Optional ByRef SI As Boolean = False) As String
        ' This gives the default unit for each type: SI when SI is True, the display unit
        ' otherwise. time, inverse_time, temperature, IFT, voltage, intensity and the
        ' fraction types return the same unit either way. A type not listed, such as "depth" or
        ' "mass_fraction", gives "none".
        Select Case Unittype
            Case "voltage"
                Get_Unit = "volt"
            Case "intensity"
                Get_Unit = "A"
            Case "fluid level", "porosity", "saturation"
                Get_Unit = "frac."
            Case "length"
                ' The display default "cm" has Factor_Length 0.01, so 150 cm corresponds to 1.5 m
                ' in SI.
                If SI Then Get_Unit = "m" Else Get_Unit = "cm"
            Case "inverse_length"
                If SI Then Get_Unit = "1/m" Else Get_Unit = "1/cm"
            Case "section"
                If SI Then Get_Unit = "m2" Else Get_Unit = "cm2"
            Case "inverse_section"
                If SI Then Get_Unit = "1/m2" Else Get_Unit = "1/mm2"
            Case "volume"
                If SI Then Get_Unit = "m3" Else Get_Unit = "cm3"
            Case "inverse_volume"
                If SI Then Get_Unit = "1/m3" Else Get_Unit = "1/cm3"
            Case "mass"
                If SI Then Get_Unit = "Kg" Else Get_Unit = "g"
            Case "permeability"
                If SI Then Get_Unit = "m2" Else Get_Unit = "mdarcy" ' EA
            Case "flowrate"
                ' The display default "cm3/hour" is worth 1e-6/3600 ≈ 2.778e-10 m3/s in
                ' Factor_FlowRate.
                If SI Then Get_Unit = "m3/s" Else Get_Unit = "cm3/hour"
            Case "flowrate_m"
                If SI Then Get_Unit = "Kg/s" Else Get_Unit = "g/hour"
            Case "pressure"
                ' "bar" is 1e5 Pa in Factor_Pressure, so 2.5 bar on display stands for 250000 Pa.
                If SI Then Get_Unit = "Pa" Else Get_Unit = "bar"
            Case "pressure_square"
                If SI Then Get_Unit = "Pa2" Else Get_Unit = "bar2"
            Case "inverse_pressure"
                If SI Then Get_Unit = "1/Pa" Else Get_Unit = "1/bar"
            Case "viscosity"
                If SI Then Get_Unit = "Pa.s" Else Get_Unit = "cP"
            Case "density"
                If SI Then Get_Unit = "Kg/m3" Else Get_Unit = "g/cm3"
            Case "time"
                Get_Unit = "s"
            Case "inverse_time"
                Get_Unit = "1/s"
            Case "speed"
                If SI Then Get_Unit = "rd/s" Else Get_Unit = "rpm"
            Case "temperature"
                Get_Unit = "Celsius"
            Case "IFT"
                Get_Unit = "N/m"
            Case "angle"
                If SI Then Get_Unit = "rd" Else Get_Unit = "degree"
            Case "capacitance"
                If SI Then Get_Unit = "Farad" Else Get_Unit = "nanoFarad"
            Case "resistance"
                If SI Then Get_Unit = "ohm" Else Get_Unit = "mohm"
            Case "concentration"
                ' Both concentration defaults have factor 1 in Factor_Concentration, so display
                ' and SI values coincide; the same holds for "m3/Kg" and "l/g" in
                ' Factor_inverse_Concentration.
                If SI Then Get_Unit = "Kg/m3" Else Get_Unit = "g/l"
            Case "inverse_concentration"
                If SI Then Get_Unit = "m3/Kg" Else Get_Unit = "l/g"
            Case "diffusion"
                If SI Then Get_Unit = "m2/s" Else Get_Unit = "cm2/s"
            Case Else
                Get_Unit = "none"
        End Select
    End Function

    '-------------------------------------------------------------------------------------------------------------------------------------------
    Public Function Get_UnitType(ByRef unit As String, Optional ByRef Index As Integer = 0) As String
        '
        ' Function         : Returns if the unit value: is a length, an angle, a density, ... 
        '                    PLF (case of Purcell calculations ) is defined as log(pressure) or log(length-loading) 
        '                    if pressure and length-loading are more than 10^-10
        ' Parameter        : unit to be analyzed
        ' Return Value     : unit type as a string as above
        '
        Get_UnitType = "none"
        ' Select Case takes the first matching case, so a unit listed under two types gets the
        ' earlier type. "m", "km", "inch" and "foot" give "depth" rather than "length"; "Kg/m3"
        ' and "g/l" give "density"; "m2" gives "permeability"; and "Kg/Kg", "mg/kg" and "micro
        ' g/g" give "mass_fraction". Anything unmatched keeps the initial "none".
        Select Case unit
            Case "none"
                Get_UnitType = "none"
            Case "degree", "rd"
                Get_UnitType = "angle"
            Case "nanoFarad", "Farad", "picoFarad"
                Get_UnitType = "capacitance"
            Case "cm2/s", "m2/s"
                Get_UnitType = "diffusion"
            Case "Kg/m3", "g/cm3", "g/l", "g/m3"
                Get_UnitType = "density"
            Case "liter/sec", "liter/min", "liter/hour",
                "ml/s", "ml/min", "ml/hour",
                "cm3/s", "cm3/min", "cm3/hour",
                "Reynolds", "mm3/s", "mm3/min", "mm3/hour",
                "m3/s", "m3/hour", "m3/day"
                Get_UnitType = "flowrate"
            Case "g/s", "g/min", "g/hour",
                "mg/s", "mg/min", "mg/hour",
                "Kg/s", "Kg/min", "Kg/hour"
                Get_UnitType = "flowrate_m"
            Case "foot", "inch", "m", "km", "foot-inch"
                Get_UnitType = "depth"
            ' Fraction units default to "saturation", but the category and column Index can
            ' reclassify them. Index 11 in "darcypress" or "permeability" and index 96 in "Two
            ' Phase Flow" become "porosity", and every fraction in "DAQ" becomes "fluid level".
            ' These three Factor_ functions give the same factors for "%", "frac." and "0.00".
            Case "%", "0.00", "frac."
                Get_UnitType = "saturation"
                Select Case GEN_Defaut.GEN_Info.Categorie
                    Case "darcypress", "permeability"
                        If Index = 11 Then Get_UnitType = "porosity"
                    Case "Two Phase Flow"
                        If Index = 96 Then Get_UnitType = "porosity"
                    Case "DAQ"
                        Get_UnitType = "fluid level"
                End Select
            Case "dyn/cm", "N/m", "mN/m"
                Get_UnitType = "IFT"
            Case "A", "mA"
                Get_UnitType = "intensity"
            Case "1/cm", "1/dm", "1/m", "1/km", "1/inch", "1/foot", "1/mm", "1/micron", "1/nano"
                Get_UnitType = "inverse_length"
            Case "1/bar", "1/mbar", "1/psi", "1/Pa", "1/kPa", "1/khPa", "1/MPa", "1/(Kg/cm2)", "1/cm_Hg"
                Get_UnitType = "inverse_pressure"
            Case "1/ms", "1/s", "1/min", "1/hour", "1/day", "1/year"
                Get_UnitType = "inverse_time"
            Case "1/micron2", "1/mm2", "1/cm2", "1/dm2", "1/m2", "1/km2", "1/inch2", "1/foot2"
                Get_UnitType = "inverse_section"
            Case "1/micron3", "1/mm3", "1/cm3", "1/dm3", "1/m3", "1/liter", "1/ml", "1/inch3", "1/foot3"
                Get_UnitType = "inverse_volume"
            Case "cm", "dm", "m", "km", "inch", "foot", "mm", "micron", "nano"
                Get_UnitType = "length"
            Case "g", "mg", "Kg"
                Get_UnitType = "mass"
            Case "darcy", "mdarcy", "microdarcy", "nanodarcy", "picodarcy", "m/s", "m2"
                'undarcy, mucrodarcy,, nanodarcy and md
                Get_UnitType = "permeability"
            Case "bar", "mbar", "psi", "Pa", "kPa", "khPa", "MPa", "barg", "Kg/cm2", "cm_Hg"
                ' "barg" is rewritten to "bar" through ByRef, so it converts with the bar factor
                ' and the caller keeps the plain name afterwards.
                If unit = "barg" Then unit = "bar"
                Get_UnitType = "pressure"
                Select Case GEN_Defaut.GEN_Info.Categorie
                    Case "Purcell"
                        ' In the "Purcell" category, pressure columns at Index 1 and 14 to 16 are
                        ' typed "log(pressure)". For those, Factor_Unit returns 1 and Shift_Unit
                        ' adds log10 of the pressure factor instead.
                        Select Case Index
                            Case 1, 14 To 16
                                Get_UnitType = "log(pressure)"
                        End Select
                End Select
            Case "bar2", "mbar2", "psi2", "Pa2", "kPa2", "khPa2", "MPa2", "(Kg/cm2)2", "cm_Hg2"
                Get_UnitType = "pressure_square"
            Case "micron2", "mm2", "cm2", "dm2", "m2", "km2", "inch2", "foot2"
                Get_UnitType = "section"
            Case "rd/s", "rpm", "tour/min"
                Get_UnitType = "speed"
            Case "Celsius", "Farenheit", "Kelvin", "C", "°C", "F", "°F", "K", "°K", "R", "°R", "Rankine"
                Get_UnitType = "temperature"
                ' Abbreviated temperature names are rewritten through ByRef to the full names,
                ' which are the only spellings Factor_Temperature and Shift_Temperature match;
                ' with Option Compare Text, "c" and "k" are caught too.
                Select Case unit
                    Case "C", "°C"
                        unit = "Celsius"
                    Case "F", "°F"
                        unit = "Farenheit"
                    Case "K", "°K"
                        unit = "Kelvin"
                    Case "R", "°R"
                        unit = "Rankine"
                End Select
            ' "date" is typed as time, so its day-based factor and offset come from Factor_Time
            ' and Shift_Time.
            Case "ms", "s", "min", "hour", "day", "year", "date"
                Get_UnitType = "time"
            Case "Pa.s", "cP", "mPa.s"
                Get_UnitType = "viscosity"
            Case "volt", "mvolt"
                Get_UnitType = "voltage"
            ' "PoreVol" and "OOIP" are volume units whose factor depends on sample state read in
            ' Factor_Volume.
            Case "micron3", "mm3", "cm3", "dm3", "m3", "liter", "ml", "inch3", "foot3", "PoreVol", "OOIP"
                Get_UnitType = "volume"
            Case "ohm", "mohm"
                Get_UnitType = "resistance"
            Case "Kg/Kg", "mg/kg", "micro g/g"
                Get_UnitType = "mass_fraction"
            Case "Kg/m3", "Kg/Kg", "g/l", "mg/cm3", "micro g/micro l", "ppm", "mg/l", "micro g/ml", "mg/kg", "micro g/g"
                Get_UnitType = "concentration"
            Case "m3/Kg", "l/g", "cm3/mg", "micro l/micro g", "cm3/g", "1/ppm", "l/mg", "ml/micro g"
                Get_UnitType = "inverse_concentration"
            Case Else
        End Select
    End Function
    '----------------------------------------------------------------------
    Public Function IsUnitValid(ByRef unit As String, Optional ByRef Index As Integer = 0) As Boolean
        '
        ' Function         : Determines if the unit and associated value are correct 
        '                    Determines and if the associated value is a length, an angle, a density, ... 
        ' Parameter 1      : the unitvalue: unit or value + unit
        ' Parameter 2      : the index of the string
        ' Return Value     : boolean
        '
        Dim unit_type As String = ""
        ' Returns True for any unit string listed in one of the cases, which mirror the lists in
        ' Get_UnitType; anything else falls to False. Abbreviated temperature names pass as typed
        ' here, while Get_UnitType renames them.
        IsUnitValid = False
        Select Case unit
            Case "none"
                unit_type = "none"
                IsUnitValid = True
            Case "degree", "rd"
                unit_type = "angle"
                IsUnitValid = True
            Case "nanoFarad", "Farad", "picoFarad"
                unit_type = "capacitance"
                IsUnitValid = True
            Case "cm2/s", "m2/s"
                unit_type = "diffusion"
                IsUnitValid = True
            Case "Kg/m3", "g/cm3", "g/l", "g/m3"
                unit_type = "density"
                IsUnitValid = True
            Case "liter/sec", "liter/min", "liter/hour",
                "ml/s", "ml/min", "ml/hour",
                "cm3/s", "cm3/min", "cm3/hour",
                 "Reynolds", "mm3/s", "mm3/min", "mm3/hour",
                "m3/s", "m3/hour", "m3/day"
                unit_type = "flowrate"
                IsUnitValid = True
            Case "g/s", "g/min", "g/hour",
                "mg/s", "mg/min", "mg/hour",
                "Kg/s", "Kg/min", "Kg/hour"
                unit_type = "flowrate_m"
                IsUnitValid = True
            Case "foot", "inch", "m", "km", "foot-inch"
                unit_type = "depth"
                IsUnitValid = True
            Case "%", "0.00", "frac."
                unit_type = "saturation"
                IsUnitValid = True
            Case "dyn/cm", "N/m", "mN/m"
                unit_type = "IFT"
                IsUnitValid = True
            Case "A", "mA"
                unit_type = "intensity"
                IsUnitValid = True
            Case "1/cm", "1/dm", "1/m", "1/km", "1/inch", "1/foot", "1/mm", "1/micron", "1/nano"
                unit_type = "inverse_length"
                IsUnitValid = True
            Case "1/bar", "1/mbar", "1/psi", "1/Pa", "1/kPa", "1/khPa", "1/MPa", "1/(Kg/cm2)", "1/cm_Hg"
                unit_type = "inverse_pressure"
                IsUnitValid = True
            Case "1/ms", "1/s", "1/min", "1/hour", "1/day", "1/year"
                unit_type = "inverse_time"
                IsUnitValid = True
            Case "1/micron2", "1/mm2", "1/cm2", "1/dm2", "1/m2", "1/km2", "1/inch2", "1/foot2"
                unit_type = "inverse_section"
                IsUnitValid = True
            Case "1/micron3", "1/mm3", "1/cm3", "1/dm3", "1/m3", "1/liter", "1/ml", "1/inch3", "1/foot3"
                unit_type = "inverse_volume"
                IsUnitValid = True
            Case "cm", "dm", "m", "km", "inch", "foot", "mm", "micron", "nano"
                unit_type = "length"
                IsUnitValid = True
            Case "g", "mg", "Kg"
                unit_type = "mass"
                IsUnitValid = True
            Case "darcy", "mdarcy", "microdarcy", "nanodarcy", "picodarcy", "m/s", "m2"
                'undarcy, mucrodarcy,, nanodarcy and md
                unit_type = "permeability"
                IsUnitValid = True
            Case "bar", "mbar", "psi", "Pa", "kPa", "khPa", "MPa", "barg", "Kg/cm2", "cm_Hg"
                ' As in Get_UnitType, "barg" is rewritten to "bar" through ByRef, so validating a
                ' unit can change the caller's string.
                If unit = "barg" Then unit = "bar"
                IsUnitValid = True
                unit_type = "pressure"
            Case "bar2", "mbar2", "psi2", "Pa2", "kPa2", "khPa2", "MPa2", "(Kg/cm2)2", "cm_Hg2"
                unit_type = "pressure_square"
                IsUnitValid = True
            Case "micron2", "mm2", "cm2", "dm2", "m2", "km2", "inch2", "foot2"
                unit_type = "section"
                IsUnitValid = True
            Case "rd/s", "rpm", "tour/min"
                unit_type = "speed"
                IsUnitValid = True
            Case "Celsius", "Farenheit", "Kelvin", "C", "°C", "F", "°F", "K", "°K", "R", "°R", "Rankine"
                unit_type = "temperature"
                IsUnitValid = True
            Case "ms", "s", "min", "hour", "day", "year", "date"
                unit_type = "time"
                IsUnitValid = True
            Case "Pa.s", "cP", "mPa.s"
                unit_type = "viscosity"
                IsUnitValid = True
            Case "volt", "mvolt"
                unit_type = "voltage"
                IsUnitValid = True
            Case "micron3", "mm3", "cm3", "dm3", "m3", "liter", "ml", "inch3", "foot3", "PoreVol", "OOIP"
                unit_type = "volume"
                IsUnitValid = True
            Case "ohm", "mohm"
                unit_type = "resistance"
                IsUnitValid = True
            Case "Kg/m3", "Kg/Kg", "g/l", "mg/cm3", "micro g/micro l", "ppm", "mg/l", "micro g/ml", "mg/kg", "micro g/g"
                unit_type = "concentration"
                IsUnitValid = True
            Case "m3/Kg", "l/g", "cm3/mg", "micro l/micro g", "cm3/g", "1/ppm", "l/mg", "ml/micro g"
                unit_type = "inverse_concentration"
                IsUnitValid = True
            Case Else
                IsUnitValid = False
        End Select
    End Function

    '--------------------------------------------------------------------------------------------------------------------------------------------
    Function Shift_Log_Length(ByRef unit As String) As Double
        Dim factor As Double
        factor = Factor_Length(unit)
        factor = Factor_Length(unit)
        ' Returns log10 of the metre factor, which is the offset to add to a log10 value in this
        ' unit to get log10 in metres. For "cm" it is log10(0.01) = −2, so log10(5 cm) ≈ 0.699
        ' becomes −1.301 = log10(0.05 m). An unmatched unit gives factor 0, and Math.Log(0) is
        ' negative infinity.
        Shift_Log_Length = System.Math.Log(factor) / System.Math.Log(10)
    End Function

    '--------------------------------------------------------------------------------------------------------------------------------------------
    Function Shift_Log_Pressure(ByRef unit As String) As Double
        Dim factor As Double
        factor = Factor_Pressure(unit)
        ' log10 of the pascal factor: "bar" gives 5, so log10(2 bar) ≈ 0.301 becomes 5.301 =
        ' log10(200000 Pa). "Pa" gives 0.
        Shift_Log_Pressure = System.Math.Log(factor) / System.Math.Log(10)
    End Function

    '--------------------------------------------------------------------------------------------------------------------------------------------
    Function Shift_Temperature(ByRef unit As String) As Double
        ' Offset added before Factor_Temperature's scale to reach Celsius: Kelvin uses −273.15, so
        ' 373.15 K gives 100, and Rankine uses −491.67, so 491.67 R gives 0. An unmatched unit
        ' returns 0.
        Select Case unit
            Case "Celsius"
                Shift_Temperature = 0
            Case "Farenheit"
                Shift_Temperature = -32
            Case "Kelvin"
                Shift_Temperature = -273.15
            Case "Rankine"
                Shift_Temperature = -491.66999999999996
        End Select
    End Function
    '
    '----------------------------------------------------------------------------------------------------------
    Function Shift_Time(ByRef unit As String, Optional ByRef loIndice As Integer = 0) As Double
        ' Only "date" gets an offset, the negative of a reference instant as a day count. A date
        ' value plus this shift, times Factor_Time's 86400, is then the seconds since that
        ' reference.
        Select Case unit
            Case "date"
                Select Case GEN_Defaut.GEN_Info.Categorie
                    Case "DAQ"
                        ' Channel indices in each category start at their own base (1 for "DAQ",
                        ' 20 for "darcypress", 9 for "Cuttings" and "PDOS") and run over
                        ' DAQ.Total_NumberChannels entries. These indices and DAQ.iDisplay_CP take
                        ' DAQ_Misc.DAQ.Display_Temps_Zero divided by 24 × 3600, so a zero of 86400
                        ' gives a shift of −1.
                        If (loIndice >= 1 And loIndice <= DAQ.Total_NumberChannels) Or loIndice = DAQ.iDisplay_CP Then
                            Shift_Time = -DAQ_Misc.DAQ.Display_Temps_Zero / 24# / 3600#
                            ' A zero reference is replaced by GEN_Fonctions.SystemTime_SI(),
                            ' scaled by the same 24 × 3600.
                            If Shift_Time = 0 Then
                                Shift_Time = -GEN_Fonctions.SystemTime_SI() / 24# / 3600#
                            End If
                            ' Exit Function keeps the general GEN_Info.Date_Temps_Zero fallback
                            ' below from overwriting this channel's shift.
                            Exit Function
                        End If
                    Case "darcypress"
                        If (loIndice >= 20 And loIndice <= 19 + DAQ.Total_NumberChannels) Or loIndice = DAQ.iDisplay_CP Then
                            Shift_Time = -DAQ_Misc.DAQ.Display_Temps_Zero / 24# / 3600#
                            If Shift_Time = 0 Then
                                Shift_Time = -GEN_Fonctions.SystemTime_SI() / 24# / 3600#
                            End If
                            Exit Function
                        End If

                    Case "Cuttings", "PDOS"
                        If (loIndice >= 9 And loIndice <= 8 + DAQ.Total_NumberChannels) Or loIndice = DAQ.iDisplay_CP Then
                            Shift_Time = -DAQ_Misc.DAQ.Display_Temps_Zero / 24# / 3600#
                            If Shift_Time = 0 Then
                                Shift_Time = -GEN_Fonctions.SystemTime_SI() / 24# / 3600#
                            End If
                            Exit Function
                        End If

                End Select
                ' Other indices and categories use GEN_Info.Date_Temps_Zero through ToOADate,
                ' which already yields a day count; a zero result again falls back to the current
                ' system time.
                Shift_Time = -GEN_Defaut.GEN_Info.Date_Temps_Zero.ToOADate
                If Shift_Time = 0 Then
                    Shift_Time = -GEN_Fonctions.SystemTime_SI() / 24# / 3600#
                End If

            Case Else
                Shift_Time = 0
        End Select

    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Function Shift_Unit(ByRef unit_type As String, ByRef unit As String, Optional ByRef loIndice As Integer = 0) As Double
        ' Additive companion to Factor_Unit: only the log, temperature and time types get an
        ' offset, and loIndice is forwarded so Shift_Time can choose the reference time for a
        ' given channel.
        Select Case unit_type
            Case "log(pressure)"
                Shift_Unit = Shift_Log_Pressure(unit)
            Case "log(length)"
                Shift_Unit = Shift_Log_Length(unit)
            Case "temperature"
                Shift_Unit = Shift_Temperature(unit)
            Case "time"
                Shift_Unit = Shift_Time(unit, loIndice)
            Case Else
                Shift_Unit = 0
        End Select
    End Function
    '----------------------------------------------------------------------------------------------------------
    Public Function Test_Date_Numeric(ByRef Value_F As String, ByRef U_Type As String) As String
        '******************************************************************************************************
        'Fonction          : tests of the string value
        '		Value_F : format string
        '		U_Type : Type unit
        '******************************************************************************************************
        Test_Date_Numeric = Value_F

        ' The format is tested by formatting the number 1.0 with it. For "date", a format whose
        ' output still parses back to 1.0 cannot show a date, and one whose output is neither
        ' numeric nor a date is unusable; both are replaced by localDateTimeFormat(). Any other
        ' format is kept.
        If U_Type = "date" Then
            If loIsNumeric(Format(1.0, Value_F)) Then
                If Double.Parse(Format(1.0, Value_F)) = 1.0 Then
                    Test_Date_Numeric = localDateTimeFormat()
                End If
            Else
                If Not (IsDate(Format(1.0, Value_F))) Then
                    Test_Date_Numeric = localDateTimeFormat()
                End If
            End If

        Else
            ' For other types, the format must turn 1.0 into a numeric string that parses back to
            ' exactly 1, otherwise "0.000" is returned. For example, "0.00" gives "1.00" and is
            ' kept.
            If Not loIsNumeric(Format(1.0, Value_F)) Then
                Test_Date_Numeric = "0.000"
            Else
                If Not (Double.Parse(Format(1.0, Value_F)) = 1) Then
                    Test_Date_Numeric = "0.000"
                End If
            End If
        End If

    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function localDateTimeFormat() As String
        '******************************************************************************************************
        'Fonction          : returns local date and time format
        'Parameter         :
        '	NONE
        'Return Value      : date and time format
        '******************************************************************************************************
        Dim DATE_format As String
        ' Joins the current culture's short date pattern and long time pattern with a space; for
        ' example, "M/d/yyyy" and "h:mm:ss tt" give "M/d/yyyy h:mm:ss tt". The result follows the
        ' culture of the running thread.
        Dim userCI As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        DATE_format = userCI.DateTimeFormat.ShortDatePattern.ToString
        DATE_format = DATE_format + " " + userCI.DateTimeFormat.LongTimePattern.ToString
        Return DATE_format
    End Function
    ''' <summary>
    ''' kg/m3 per unit, which also equals g/l, mg/ml and mg/cm3. "g/cm3" and "Kg/l" are 1000, while
    ''' "mg/l" and "ppm" are 0.001, so "ppm" is read here as mg/l; "mg/mm3" is 1e-6 kg / 1e-9 m3 =
    ''' 1000.
    ''' </summary>
    Function Factor_Concentration(ByRef unit As String) As Double
        Select Case unit
            Case "Kg/m3"
                Factor_Concentration = 1
            Case "g/dm3"
                Factor_Concentration = 1
            Case "mg/cm3"
                Factor_Concentration = 1
            Case "micro g/mm3"
                Factor_Concentration = 1
            Case "g/cm3"
                Factor_Concentration = 1000
            Case "mg/mm3"
                Factor_Concentration = 1000
            Case "g/l"
                Factor_Concentration = 1
            Case "mg/ml"
                Factor_Concentration = 1
            Case "micro g/micro l"
                Factor_Concentration = 1
            Case "mg/l"
                Factor_Concentration = 0.001
            Case "micro g/ml"
                Factor_Concentration = 0.001
            Case "ppm"
                Factor_Concentration = 0.001
            Case "Kg/l"
                Factor_Concentration = 1000
            Case "g/ml"
                Factor_Concentration = 1000
        End Select
    End Function

    ''' <summary>
    ''' Dimensionless kg/kg per unit: "g/Kg" and "mg/g" are 1e-3, "ppm", "mg/kg" and "micro g/g" are
    ''' 1e-6, and the inverted ratios such as "Kg/g" are 1000. Here "ppm" is one part per million by
    ''' mass, unlike its 0.001 in Factor_Concentration.
    ''' </summary>
    Function Factor_Mass_Fraction(ByRef unit As String) As Double
        Select Case unit
            Case "Kg/Kg"
                Factor_Mass_Fraction = 1
            Case "g/g"
                Factor_Mass_Fraction = 1
            Case "g/Kg"
                Factor_Mass_Fraction = 0.001
            Case "mg/g"
                Factor_Mass_Fraction = 0.001
            Case "micro g/mg"
                Factor_Mass_Fraction = 0.001
            Case "ppm"
                Factor_Mass_Fraction = 0.000001
            Case "mg/kg"
                Factor_Mass_Fraction = 0.000001
            Case "micro g/g"
                Factor_Mass_Fraction = 0.000001
            Case "Kg/g"
                Factor_Mass_Fraction = 1000
            Case "g/mg"
                Factor_Mass_Fraction = 1000
            Case "mg/micro g"
                Factor_Mass_Fraction = 1000
        End Select
    End Function
    ''' <summary>
    ''' m3/kg per unit: "l/g" is 1e-3 m3 / 1e-3 kg = 1, "cm3/g" is 1e-6 / 1e-3 = 0.001, and "l/mg"
    ''' is 1e-3 / 1e-6 = 1000. "1/ppm" shares that 1000 as the reciprocal of Factor_Concentration's
    ''' 0.001 for "ppm".
    ''' </summary>
    Function Factor_inverse_Concentration(ByRef unit As String) As Double
        Select Case unit
            Case "m3/Kg"
                Factor_inverse_Concentration = 1
            Case "dm3/g"
                Factor_inverse_Concentration = 1
            Case "cm3/mg"
                Factor_inverse_Concentration = 1
            Case "mm3/micro g"
                Factor_inverse_Concentration = 1
            Case "cm3/g"
                Factor_inverse_Concentration = 0.001
            Case "mm3/mg"
                Factor_inverse_Concentration = 0.001
            Case "l/g"
                Factor_inverse_Concentration = 1
            Case "ml/mg"
                Factor_inverse_Concentration = 1
            Case "micro l/micro g"
                Factor_inverse_Concentration = 1
            Case "l/mg", "1/ppm"
                Factor_inverse_Concentration = 1000
            Case "ml/micro g"
                Factor_inverse_Concentration = 1000
            Case "l/Kg"
                Factor_inverse_Concentration = 0.001
            Case "ml/g"
                Factor_inverse_Concentration = 0.001
        End Select
    End Function

End Module
