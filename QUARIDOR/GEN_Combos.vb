' Fills Windows Forms ComboBox controls with fixed lists of choices: measured quantities,
' curve-fitting function types, fluids, gases, heterogeneity types, acquisition channels and
' gains, physical units, and files found in a directory. Each fill routine sets the DropDownList
' style so users can only pick a listed entry, clears the list, then inserts entries at explicit
' indices, so an entry's position is set by the order written here. Some lists change with shared
' settings read at fill time: the license type, the test category and subcategory, and the control
' version. GEN_Combo_TimeUnit_Select picks which time-unit key to pass to GEN_Combo_Unit from the
' loaded point counts and the sample pore volume. Option Compare Text makes every string
' comparison below case-insensitive, so "Pressure" and "pressure" select the same Case.
Option Compare Text
Option Strict Off
Option Explicit On

''' <summary>
''' The module has no fields of its own. Each routine changes only the ComboBox passed to it, except
''' two normalisation steps that write back into global settings.
''' </summary>
Module GEN_Combos

    '  Created : July 2023

    Public Sub combo_DAQ_measure(ByRef cboMeasure As ComboBox)

        ' Created : July 2023

        cboMeasure.DropDownStyle = ComboBoxStyle.DropDownList


        ' The running counter keeps each Insert at the current end of the list, so the entries get
        ' indices 0 to 11 in the order written.
        Dim i As Short
        cboMeasure.Items.Clear()
        i = 0

        ' Every measure name in this list is also a unit_type key that GEN_Combo_Unit recognises,
        ' so the text of the chosen measure can be passed straight to it to get the matching unit
        ' list.
        cboMeasure.Items.Insert(i, "voltage")
        i = i + 1
        cboMeasure.Items.Insert(i, "intensity")
        i = i + 1
        cboMeasure.Items.Insert(i, "capacitance")
        i = i + 1
        cboMeasure.Items.Insert(i, "pressure")
        i = i + 1
        cboMeasure.Items.Insert(i, "temperature")
        i = i + 1
        cboMeasure.Items.Insert(i, "fluid level")
        i = i + 1
        cboMeasure.Items.Insert(i, "volume")
        i = i + 1
        cboMeasure.Items.Insert(i, "flowrate")
        i = i + 1
        cboMeasure.Items.Insert(i, "length fraction")
        i = i + 1
        cboMeasure.Items.Insert(i, "length")
        i = i + 1
        cboMeasure.Items.Insert(i, "speed")
        i = i + 1
        cboMeasure.Items.Insert(i, "mass")

    End Sub
    ''' <summary>
    ''' Offers a shorter set of function types. Names it shares with Combo_Analytical_Type sit at
    ''' different indices there, for example "bi-exponential" is index 2 here but 7 there. Code that
    ''' reads an index therefore has to know which of the two lists filled the control.
    ''' </summary>
    Public Sub Combo_Analytical_PcCentri_Type(ByRef cboAnalytical_Type As ComboBox)

        ' Creation : September 2020


        cboAnalytical_Type.DropDownStyle = ComboBoxStyle.DropDownList

        ' The list is cleared first, so calling the routine again on the same control rebuilds the
        ' eight entries instead of adding duplicates.
        cboAnalytical_Type.Items.Clear()
        ' linear
        cboAnalytical_Type.Items.Insert(0, "linear")
        ' spline
        cboAnalytical_Type.Items.Insert(1, "splines")
        ' bi-exponential (Pc) (subroutine)
        cboAnalytical_Type.Items.Insert(2, "bi-exponential")
        ' parabolic (Pc)   (subroutine)
        cboAnalytical_Type.Items.Insert(3, "parabolic")
        ' modified hyperbolic (Pc) (subroutine)
        cboAnalytical_Type.Items.Insert(4, "modified hyperbolic")
        ' spline Interpolation
        cboAnalytical_Type.Items.Insert(5, "Splines Interpolation")
        ' Akima Interpolation
        cboAnalytical_Type.Items.Insert(6, "Akima Interpolation")
        ' Hermite Interpolation 
        cboAnalytical_Type.Items.Insert(7, "Hermite Interpolation")


    End Sub
    ''' <summary>
    ''' Builds the full 15-entry list of function types, then replaces it with a 5-entry list when
    ''' the license type is "free". The final content therefore depends on a global setting read at
    ''' call time.
    ''' </summary>
    Public Sub Combo_Analytical_Type(ByRef cboAnalytical_Type As ComboBox)



        ' DropDownList stops the user from typing a value, so the control's text is always one of
        ' the inserted names.
        cboAnalytical_Type.DropDownStyle = ComboBoxStyle.DropDownList


        ' Creation : March 2002
        ' Update :
        '   16/09/2020 : "biExp Multi-Step"
        '                "Splines Multi-Step"
        ' Objectif : Construire les listes d"options correspondant aux differents types
        '            de fonctions analytiques



        cboAnalytical_Type.Items.Clear()
        ' linear
        cboAnalytical_Type.Items.Insert(0, "linear")
        ' spline
        cboAnalytical_Type.Items.Insert(1, "splines")
        ' power (Kr/Pc)
        cboAnalytical_Type.Items.Insert(2, "power")
        ' modified power (Kr/Pc)
        cboAnalytical_Type.Items.Insert(3, "modified Power")
        ' Kr LET 
        cboAnalytical_Type.Items.Insert(4, "Kr LET")
        ' log(X^b) (Pc)   (subroutine)
        cboAnalytical_Type.Items.Insert(5, "log(X^beta)")
        ' Pc LET
        cboAnalytical_Type.Items.Insert(6, "Pc LET")
        ' bi-exponential (Pc) (subroutine)
        cboAnalytical_Type.Items.Insert(7, "bi-exponential")
        ' biExp Multi-Step
        cboAnalytical_Type.Items.Insert(8, "biExp Multi-Step")
        ' parabolic (Pc)   (subroutine)
        cboAnalytical_Type.Items.Insert(9, "parabolic")
        ' modified hyperbolic (Pc) (subroutine)
        cboAnalytical_Type.Items.Insert(10, "modified hyperbolic")
        ' Splines Multi-Step
        cboAnalytical_Type.Items.Insert(11, "Splines Multi-Step")
        cboAnalytical_Type.Items.Insert(12, "Splines Interpolation")
        ' Akima Interpolation
        cboAnalytical_Type.Items.Insert(13, "Akima Interpolation")
        ' Hermite Interpolation 
        cboAnalytical_Type.Items.Insert(14, "Hermite Interpolation") '11/18/2011

        ' A missing license type is replaced with an empty string in the shared Company setting.
        ' This changes the value that every later reader of it sees, not just this comparison.
        If IsNothing(Company.LicenseType) = True Then Company.LicenseType = ""

        ' For a "free" license, the full list built above is thrown away and rebuilt. With Option
        ' Compare Text, "Free" or "FREE" also match.
        If Company.LicenseType = "free" Then

            ' In the reduced list, the kept names move to new indices: "log(X^beta)" goes from 5
            ' to 3, and "Hermite Interpolation" goes from 14 to 4.
            cboAnalytical_Type.DropDownStyle = ComboBoxStyle.DropDownList

            'start clear combo
            cboAnalytical_Type.Items.Clear()
            ' linear
            cboAnalytical_Type.Items.Insert(0, "linear")
            ' spline
            cboAnalytical_Type.Items.Insert(1, "splines")
            ' power (Kr/Pc)
            cboAnalytical_Type.Items.Insert(2, "power")
            ' log(X^b) (Pc)   (subroutine)
            cboAnalytical_Type.Items.Insert(3, "log(X^beta)")
            ' Hermite Interpolation 
            cboAnalytical_Type.Items.Insert(4, "Hermite Interpolation") '11/18/2011
            'end clear combo 

        End If

    End Sub

    ''' <summary>
    ''' Three curve types at fixed indices 0 to 2. The list is cleared first, so repeated calls do
    ''' not stack entries.
    ''' </summary>
    Public Sub combo_PUR_CurveType(ByRef cboPUR_curveType As ComboBox)


        cboPUR_curveType.DropDownStyle = ComboBoxStyle.DropDownList


        ' Update :
        '   13/07/2011

        cboPUR_curveType.Items.Clear()
        ' intrusion
        cboPUR_curveType.Items.Insert(0, "intrusion")
        ' extrusion
        cboPUR_curveType.Items.Insert(1, "extrusion")
        '2nd intrusion
        cboPUR_curveType.Items.Insert(2, "2nd intrusion")

    End Sub
    ''' <summary>
    ''' Five entries. Index 0 holds "ref" and the fluids follow. "oil" and "CO2" also appear in the
    ''' list from combo_TPF_nonrefFluid, but at different indices (3 and 4 here, 1 and 4 there).
    ''' </summary>
    Public Sub combo_TPF_RefFluid(ByRef cboTPF_RefFluid As ComboBox)

        ' Creation : May 2006

        cboTPF_RefFluid.DropDownStyle = ComboBoxStyle.DropDownList


        cboTPF_RefFluid.Items.Clear()
        ' ref
        cboTPF_RefFluid.Items.Insert(0, "ref")
        ' water
        cboTPF_RefFluid.Items.Insert(1, "water")
        ' brine
        cboTPF_RefFluid.Items.Insert(2, "brine")
        ' oil
        cboTPF_RefFluid.Items.Insert(3, "oil")
        ' CO2
        cboTPF_RefFluid.Items.Insert(4, "CO2")

    End Sub

    ''' <summary>
    ''' Six entries. Index 0 holds "nonref" and the other fluids follow at indices 1 to 5.
    ''' </summary>
    Public Sub combo_TPF_nonrefFluid(ByRef cboTPF_nonrefFluid As ComboBox)

        ' Creation : May 2006


        cboTPF_nonrefFluid.DropDownStyle = ComboBoxStyle.DropDownList


        cboTPF_nonrefFluid.Items.Clear()
        ' nonref
        cboTPF_nonrefFluid.Items.Insert(0, "nonref")
        ' Oil
        cboTPF_nonrefFluid.Items.Insert(1, "oil")
        ' Gas
        cboTPF_nonrefFluid.Items.Insert(2, "gas")
        ' Air
        cboTPF_nonrefFluid.Items.Insert(3, "air")
        'CO2
        cboTPF_nonrefFluid.Items.Insert(4, "CO2")
        ' Mercury
        cboTPF_nonrefFluid.Items.Insert(5, "mercury")
    End Sub

    ' GEN_Combo_Unit
    ' Creation Date: August 2002
    Public Sub GEN_Combo_Unit(ByRef cboUnit As ComboBox, ByRef unit_type As String)

        ' The style is set before the Select Case runs, so even an unrecognised unit_type leaves a
        ' cleared, non-editable control.
        cboUnit.DropDownStyle = ComboBoxStyle.DropDownList


        'clear combo
        cboUnit.Items.Clear()

        ' Matching is case-insensitive under Option Compare Text. Several keys share an identical
        ' list, and the same unit name can sit at different indices under different keys, so an
        ' index is only meaningful together with the key that built the list.
        Select Case unit_type
            Case "none"
                cboUnit.Items.Insert(0, "none")
            Case "angle"
                cboUnit.Items.Insert(0, "degree")
                cboUnit.Items.Insert(1, "rd")
            Case "capacitance"
                cboUnit.Items.Insert(0, "nanoFarad")
                cboUnit.Items.Insert(1, "picoFarad")
            Case "concentration"
                cboUnit.Items.Insert(0, "Kg/m3")
                cboUnit.Items.Insert(1, "g/l")
                cboUnit.Items.Insert(2, "mg/ml")
                cboUnit.Items.Insert(3, "mg/l")
                cboUnit.Items.Insert(4, "micro g/ml")
                cboUnit.Items.Insert(5, "ppm")
            Case "mass_fraction"
                cboUnit.Items.Insert(0, "Kg/Kg")
                cboUnit.Items.Insert(1, "g/Kg")
                cboUnit.Items.Insert(2, "mg/Kg")
                cboUnit.Items.Insert(3, "g/g")
                cboUnit.Items.Insert(4, "mg/g")
                cboUnit.Items.Insert(5, "micro g/g")
                cboUnit.Items.Insert(6, "ppm")
            Case "inverse_concentration"
                cboUnit.Items.Insert(0, "m3/Kg")
                cboUnit.Items.Insert(1, "cm3/g")
                cboUnit.Items.Insert(2, "cm3/mg")
                cboUnit.Items.Insert(3, "l/g")
                cboUnit.Items.Insert(4, "l/mg")
                cboUnit.Items.Insert(5, "micro l/micro g")
            ' "Kg/m3" and "g/l" also appear under "concentration", but the density list has no
            ' ppm-style entries and adds "g/cm3" and "g/m3".
            Case "density"
                cboUnit.Items.Insert(0, "Kg/m3")
                cboUnit.Items.Insert(1, "g/cm3")
                cboUnit.Items.Insert(2, "g/m3")
                cboUnit.Items.Insert(3, "g/l")

            ' "foot-inch" comes first here. It appears under no other key, so this list is the
            ' only one that can offer it.
            Case "depth"
                cboUnit.Items.Insert(0, "foot-inch")
                cboUnit.Items.Insert(1, "foot")
                cboUnit.Items.Insert(2, "inch")
                cboUnit.Items.Insert(3, "km")
                cboUnit.Items.Insert(4, "m")
            Case "diffusion"
                cboUnit.Items.Insert(0, "cm2/s")
                cboUnit.Items.Insert(1, "m2/s")
            ' Sixteen entries, indices 0 to 15. The last one, "Reynolds", is not a volume per time
            ' unit like the others, so it stays at the end of the list.
            Case "flowrate" 'please add also in GEN_Combo_updateUnit sub ...
                cboUnit.Items.Insert(0, "m3/s")
                cboUnit.Items.Insert(1, "m3/hour")
                cboUnit.Items.Insert(2, "m3/day")
                cboUnit.Items.Insert(3, "liter/sec")
                cboUnit.Items.Insert(4, "liter/min")
                cboUnit.Items.Insert(5, "liter/hour")
                cboUnit.Items.Insert(6, "ml/s")
                cboUnit.Items.Insert(7, "ml/min")
                cboUnit.Items.Insert(8, "ml/hour")
                cboUnit.Items.Insert(9, "cm3/s")
                cboUnit.Items.Insert(10, "cm3/min")
                cboUnit.Items.Insert(11, "cm3/hour")
                cboUnit.Items.Insert(12, "mm3/s")
                cboUnit.Items.Insert(13, "mm3/min")
                cboUnit.Items.Insert(14, "mm3/hour")
                cboUnit.Items.Insert(15, "Reynolds") ' 06/02/2014

            Case "flowrate_m"
                cboUnit.Items.Insert(0, "g/s")
                cboUnit.Items.Insert(1, "Kg/s")
                cboUnit.Items.Insert(2, "mg/s")
                cboUnit.Items.Insert(3, "g/min")
                cboUnit.Items.Insert(4, "Kg/min")
                cboUnit.Items.Insert(5, "mg/min")
                cboUnit.Items.Insert(6, "g/hour")
                cboUnit.Items.Insert(7, "Kg/hour")
                cboUnit.Items.Insert(8, "mg/hour")
            ' Both keys share one Case and give the same two-entry list ("frac." at 0, "%" at 1).
            ' The same list is repeated for "porosity" and "saturation".
            Case "fluid level", "length fraction"
                cboUnit.Items.Insert(0, "frac.")
                cboUnit.Items.Insert(1, "%")
            Case "IFT"
                cboUnit.Items.Insert(0, "dyn/cm")
                cboUnit.Items.Insert(1, "N/m")
                cboUnit.Items.Insert(2, "mN/m")
            Case "intensity"
                cboUnit.Items.Insert(0, "A")
                cboUnit.Items.Insert(1, "mA")
            Case "inverse_length"
                cboUnit.Items.Insert(0, "1/cm")
                cboUnit.Items.Insert(1, "1/dm")
                cboUnit.Items.Insert(2, "1/m")
                cboUnit.Items.Insert(3, "1/km")
                cboUnit.Items.Insert(4, "1/inch")
                cboUnit.Items.Insert(5, "1/foot")
                cboUnit.Items.Insert(6, "1/mm")
                cboUnit.Items.Insert(7, "1/micron")
                cboUnit.Items.Insert(8, "1/nano")
            Case "inverse_pressure"
                cboUnit.Items.Insert(0, "1/bar")
                cboUnit.Items.Insert(1, "1/mbar")
                cboUnit.Items.Insert(2, "1/psi")
                cboUnit.Items.Insert(3, "1/Pa")
                cboUnit.Items.Insert(4, "1/kPa")
                cboUnit.Items.Insert(5, "1/khPa")
                cboUnit.Items.Insert(6, "1/MPa")
                cboUnit.Items.Insert(7, "1/(Kg/cm2)")
                cboUnit.Items.Insert(8, "1/cm_Hg")
            Case "inverse_section"
                cboUnit.Items.Insert(0, "1/micron2")
                cboUnit.Items.Insert(1, "1/mm2")
                cboUnit.Items.Insert(2, "1/cm2")
                cboUnit.Items.Insert(3, "1/dm2")
                cboUnit.Items.Insert(4, "1/m2")
                cboUnit.Items.Insert(5, "1/km2") ' 31/05/2017
                cboUnit.Items.Insert(6, "1/inch2")
                cboUnit.Items.Insert(7, "1/foot2")
            Case "inverse_time"
                cboUnit.Items.Insert(0, "1/ms")
                cboUnit.Items.Insert(1, "1/s")
                cboUnit.Items.Insert(2, "1/min")
                cboUnit.Items.Insert(3, "1/hour")
                cboUnit.Items.Insert(4, "1/day")
                cboUnit.Items.Insert(5, "1/year")
            Case "inverse_volume"
                cboUnit.Items.Insert(0, "1/micron3")
                cboUnit.Items.Insert(1, "1/mm3")
                cboUnit.Items.Insert(2, "1/cm3")
                cboUnit.Items.Insert(3, "1/dm3")
                cboUnit.Items.Insert(4, "1/m3")
                cboUnit.Items.Insert(5, "1/liter")
                cboUnit.Items.Insert(6, "1/ml")
                cboUnit.Items.Insert(7, "1/inch3")
                cboUnit.Items.Insert(8, "1/foot3")
            ' Ten entries. "no-dim" at index 9 is the only difference from "log(length)", which
            ' otherwise has the same units at the same indices 0 to 8.
            Case "length"
                cboUnit.Items.Insert(0, "nano")
                cboUnit.Items.Insert(1, "micron")
                cboUnit.Items.Insert(2, "mm")
                cboUnit.Items.Insert(3, "cm")
                cboUnit.Items.Insert(4, "dm")
                cboUnit.Items.Insert(5, "m")
                cboUnit.Items.Insert(6, "km")
                cboUnit.Items.Insert(7, "inch")
                cboUnit.Items.Insert(8, "foot")
                cboUnit.Items.Insert(9, "no-dim") '31/05/2017
            Case "log(length)"
                cboUnit.Items.Insert(0, "nano")
                cboUnit.Items.Insert(1, "micron")
                cboUnit.Items.Insert(2, "mm")
                cboUnit.Items.Insert(3, "cm")
                cboUnit.Items.Insert(4, "dm")
                cboUnit.Items.Insert(5, "m")
                cboUnit.Items.Insert(6, "km")
                cboUnit.Items.Insert(7, "inch")
                cboUnit.Items.Insert(8, "foot")
            ' Holds the same nine units as "pressure", but in a different order. "Pa" is index 0
            ' here and 3 there, and "bar" is index 4 here and 0 there, so an index cannot be
            ' carried from one list to the other.
            Case "log(pressure)"
                cboUnit.Items.Insert(0, "Pa")
                cboUnit.Items.Insert(1, "kPa")
                cboUnit.Items.Insert(2, "khPa")
                cboUnit.Items.Insert(3, "MPa")
                cboUnit.Items.Insert(4, "bar")
                cboUnit.Items.Insert(5, "mbar")
                cboUnit.Items.Insert(6, "psi")
                cboUnit.Items.Insert(7, "Kg/cm2")
                cboUnit.Items.Insert(8, "cm_Hg")
            Case "mass"
                cboUnit.Items.Insert(0, "mg")
                cboUnit.Items.Insert(1, "g")
                cboUnit.Items.Insert(2, "Kg")
            Case "permeability"
                cboUnit.Items.Insert(0, "darcy")
                cboUnit.Items.Insert(1, "mdarcy")
                cboUnit.Items.Insert(2, "microdarcy")
                cboUnit.Items.Insert(3, "nanodarcy")
                cboUnit.Items.Insert(4, "picodarcy")
                cboUnit.Items.Insert(5, "m2")
                cboUnit.Items.Insert(6, "m/s")

            Case "porosity"
                cboUnit.Items.Insert(0, "frac.")
                cboUnit.Items.Insert(1, "%")
            Case "pressure"
                cboUnit.Items.Insert(0, "bar")
                cboUnit.Items.Insert(1, "mbar")
                cboUnit.Items.Insert(2, "psi")
                cboUnit.Items.Insert(3, "Pa")
                cboUnit.Items.Insert(4, "kPa")
                cboUnit.Items.Insert(5, "khPa")
                cboUnit.Items.Insert(6, "MPa")
                cboUnit.Items.Insert(7, "Kg/cm2")
                cboUnit.Items.Insert(8, "cm_Hg")
            Case "pressure_square"
                cboUnit.Items.Insert(0, "bar2")
                cboUnit.Items.Insert(1, "mbar2")
                cboUnit.Items.Insert(2, "psi2")
                cboUnit.Items.Insert(3, "Pa2")
                cboUnit.Items.Insert(4, "kPa2")
                cboUnit.Items.Insert(5, "khPa2")
                cboUnit.Items.Insert(6, "MPa2")
                cboUnit.Items.Insert(7, "(Kg/cm2)2")
                cboUnit.Items.Insert(8, "cm_Hg2")
            Case "resistance"
                cboUnit.Items.Insert(0, "ohm")
                cboUnit.Items.Insert(1, "mohm")
            ' Same two entries as "porosity", "fluid level" and "length fraction".
            Case "saturation"
                cboUnit.Items.Insert(0, "frac.")
                cboUnit.Items.Insert(1, "%")
            Case "section"
                cboUnit.Items.Insert(0, "micron2")
                cboUnit.Items.Insert(1, "mm2")
                cboUnit.Items.Insert(2, "cm2")
                cboUnit.Items.Insert(3, "dm2")
                cboUnit.Items.Insert(4, "m2")
                cboUnit.Items.Insert(5, "km2") ' 31/05/2017

                cboUnit.Items.Insert(6, "inch2")
                cboUnit.Items.Insert(7, "foot2")
            Case "speed"
                cboUnit.Items.Insert(0, "rd/s")
                cboUnit.Items.Insert(1, "rpm")
            Case "temperature"
                cboUnit.Items.Insert(0, "Celsius")
                cboUnit.Items.Insert(1, "Farenheit")
                cboUnit.Items.Insert(2, "Kelvin")
                cboUnit.Items.Insert(3, "Rankine")
            ' Seven entries, with "date" last at index 6. "time_with_PoreVolume" keeps indices 0
            ' to 5 identical and inserts "adim (PoreVol)" at 6, which pushes "date" to 7.
            Case "time"
                cboUnit.Items.Insert(0, "ms")
                cboUnit.Items.Insert(1, "s")
                cboUnit.Items.Insert(2, "min")
                cboUnit.Items.Insert(3, "hour")
                cboUnit.Items.Insert(4, "day")
                cboUnit.Items.Insert(5, "year")
                ' 25/07/2016
                cboUnit.Items.Insert(6, "date")
            ' Only three coarse units, starting at minutes, so none of the sub-minute units are
            ' offered for this key.
            Case "time_autosave" ' 2018/11/03
                cboUnit.Items.Insert(0, "min")
                cboUnit.Items.Insert(1, "hour")
                cboUnit.Items.Insert(2, "day")
            ' GEN_Combo_TimeUnit_Select returns this key when a pore volume and edited time points
            ' are both available.
            Case "time_with_PoreVolume" ' 02/08/2019
                cboUnit.Items.Insert(0, "ms")
                cboUnit.Items.Insert(1, "s")
                cboUnit.Items.Insert(2, "min")
                cboUnit.Items.Insert(3, "hour")
                cboUnit.Items.Insert(4, "day")
                cboUnit.Items.Insert(5, "year")
                cboUnit.Items.Insert(6, "adim (PoreVol)")
                cboUnit.Items.Insert(7, "date")

            Case "viscosity"
                cboUnit.Items.Insert(0, "Pa.s")
                cboUnit.Items.Insert(1, "cP")
                cboUnit.Items.Insert(2, "mPa.s")
            Case "voltage"
                cboUnit.Items.Insert(0, "volt")
                cboUnit.Items.Insert(1, "mvolt") '07/07/2017
            Case "volume"
                cboUnit.Items.Insert(0, "micron3")
                cboUnit.Items.Insert(1, "mm3")
                cboUnit.Items.Insert(2, "cm3")
                cboUnit.Items.Insert(3, "dm3")
                cboUnit.Items.Insert(4, "m3")
                cboUnit.Items.Insert(5, "liter")
                cboUnit.Items.Insert(6, "ml")
                cboUnit.Items.Insert(7, "inch3")
                cboUnit.Items.Insert(8, "foot3")
                cboUnit.Items.Insert(9, "PoreVol")
                ' "OOIP" is added at index 10 only when the current category is "Two Phase Flow".
                ' In every other category the volume list ends at "PoreVol", index 9.
                If GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow" Then
                    cboUnit.Items.Insert(10, "OOIP")
                End If
            ' Same units at the same indices 0 to 8 as "volume", but without "PoreVol" or "OOIP"
            ' in any category.
            Case "volume_sans_VP"
                cboUnit.Items.Insert(0, "micron3")
                cboUnit.Items.Insert(1, "mm3")
                cboUnit.Items.Insert(2, "cm3")
                cboUnit.Items.Insert(3, "dm3")
                cboUnit.Items.Insert(4, "m3")
                cboUnit.Items.Insert(5, "liter")
                cboUnit.Items.Insert(6, "ml")
                cboUnit.Items.Insert(7, "inch3")
                cboUnit.Items.Insert(8, "foot3")
            ' An unknown key shows a message box and leaves the combo empty, because it was
            ' cleared before the Select Case.
            Case Else
                MsgBox("error: non recognized unit")

        End Select

    End Sub
    ''' <summary>
    ''' Returns the unit key to use for a time axis. It returns "time_with_PoreVolume" when the
    ''' category and test type support it, the sample pore volume is positive and edited time points
    ''' exist; otherwise it returns the key it was given. Any key other than "time" returns
    ''' vbNullString at once.
    ''' </summary>
    Public Function GEN_Combo_TimeUnit_Select(ByRef Unittype As String) As String

        ' 02/08/2019
        On Error Resume Next


        ' The result is set before any other work, so the early exit below and any error skipped
        ' by On Error Resume Next leave vbNullString as the result unless a later assignment ran.
        GEN_Combo_TimeUnit_Select = vbNullString

        ' Only "time", matched case-insensitively, goes on. Other keys, including "time_autosave",
        ' leave with the null result.
        If Unittype = "time" Then
        Else
            Exit Function
        End If

        Dim Nprofils As Integer
        Dim NPOINTs As Integer

        ' The profile count is read from the time variable's data points. Zero is treated as one
        ' profile, so a variable with no profiles still reads its edited point count.
        Nprofils = VAR_DataPoints(E_VAR.V_TIME).NbProfils
        NPOINTs = 0
        If Nprofils = 0 Then Nprofils = 1
        ' NPOINTs stays 0 unless there is exactly one profile. For example, NbProfils 0 becomes 1
        ' and 25 edited points give NPOINTs 25, but NbProfils 3 keeps NPOINTs at 0, which forces
        ' the plain "time" result further down.
        If Nprofils = 1 Then NPOINTs = VAR_EditPoints(E_VAR.V_TIME).NbPoints

        ' Only the "Two Phase Flow" and "Dispersion" categories can switch to the pore-volume key,
        ' and within each only the test types listed in the matching Case.
        Select Case GEN_Defaut.GEN_Info.Categorie

            Case "Two Phase Flow"
                Select Case GEN_Definitions.Indice
                    ' For the listed test types, with pore volume 0.3 and 25 points the result is
                    ' "time_with_PoreVolume". With pore volume 0 or with NPOINTs 0 (several
                    ' profiles), the result is the input "time".
                    Case E_TestType.TPF_Tempe_in_Comprehensive,
                        E_TestType.TPF_Tempe_in_Steady_State,
                        E_TestType.TPF_Tempe_in_Unsteady_State,
                        E_TestType.TPF_Tempe_Gas_out_Gas_sat,
                        E_TestType.TPF_Tempe_Gas_out_Water_sat,
                        E_TestType.TPF_Tempe_In_in_Grav_Gas_fixed,
                        E_TestType.TPD_Pc_Gas,
                        E_TestType.TPD_Pc_Gas_In_in_Grav,
                        E_TestType.TPD_Pc_Gas_In_in_Grav_Water_sat,
                        E_TestType.TPD_Pc_Gas_Out_in_Grav,
                        E_TestType.TPD_Pc_Gas_Out_in_Grav_Gas_sat,
                        E_TestType.TPD_Pc_KrG_Out_in_Grav_Water_sat,
                        E_TestType.TPD_75pc_Pc_KrG_KrW_se_Gas,
                        E_TestType.TPD_75pc_Pc_Kr_se_Gas,
                        E_TestType.TPD_Pc_Kr_Gas_Flooding,
                        E_TestType.TPD_Pc_Kr_Gas_In_in_Gravity,
                        E_TestType.TPD_Pc_Kr_Gas_Out_in_Gravity,
                        E_TestType.TPD_Comprehensive_ZallelioTests,
                        E_TestType.TPD_Pc_HYSTERESIS_KRG,
                        E_TestType.TPD_Pc_HYSTERESIS_KRW,
                        E_TestType.TPD_Pc_KR_EndPoint,
                        E_TestType.TPD_Pc_KR_IMBI,
                        E_TestType.TPD_Pc_KR_DISPLACEMENT,
                        E_TestType.TPD_Pc_KrG_Brush_Graph,
                        E_TestType.TPD_Pc_KrO_Brush_graph,
                        E_TestType.USS_to_SS_Gas_in_Gravity,
                        E_TestType.Unstable_Gas_In_in_Gravity,
                        E_TestType.Unstable_Gas_Out_in_Gravity,
                        E_TestType.Unstable_Gas_Gas_in_Drainage,
                        E_TestType.Unstable_Gas_Gas_in_Drainage_Large,
                        E_TestType.Unstable_Gas_Out_in_Drainage,
                        E_TestType.USSTPD_SwPc, ' 19/05/2020
                        E_TestType.Unstable_Gas_Gas_Out_in_Brush,
                        E_TestType.Unstable_Gas_Gas_In_Drainage_no_Grav,
                        E_TestType.TPF_Siphon_Dia1_or_Dia2,
                        E_TestType.TPF_RPI_dia1_or_dia2,
                        E_TestType.TPF_holdback_dia1_or_dia2,
                        E_TestType.Unstable_Gas_In_Drainage_no_Grav,
                        E_TestType.USS_to_SS_Gas_One_phase_Under_Pressure,
                        E_TestType.Test_Spontaneous_Imbibition_Sw_evolution,
                        E_TestType.TPF_Drainage_Calibration_Transient,
                        E_TestType.USS_VacOwater_Imb_1D_grav ' 27/10/2018
                        ' 20/03/2023
                        If GEN_Defaut.Sample.PoreVolume_SI > 0 And NPOINTs > 0 Then
                            GEN_Combo_TimeUnit_Select = "time_with_PoreVolume"
                        Else
                            GEN_Combo_TimeUnit_Select = Unittype
                        End If
                    ' Test types not listed in this category keep the plain input key.
                    Case Else
                        GEN_Combo_TimeUnit_Select = Unittype


                End Select

            ' Same pore-volume and point-count test as above, applied to a different set of test
            ' types.
            Case "Dispersion"
                Select Case GEN_Definitions.Indice
                    Case E_TestType.Diffusion_Reservoir,
                        E_TestType.Diffusion_Rock_Sample,
                        E_TestType.Geiger_Saturation,
                        E_TestType.Geiger_Drainage,
                        E_TestType.Geiger_Imbibition,
                        E_TestType.Geiger_Brush_Graph,
                        E_TestType.AAA
                        ' 20/03/2023

                        If GEN_Defaut.Sample.PoreVolume_SI > 0 And NPOINTs > 0 Then
                            GEN_Combo_TimeUnit_Select = "time_with_PoreVolume"
                        Else
                            GEN_Combo_TimeUnit_Select = Unittype

                        End If

                    Case Else
                        GEN_Combo_TimeUnit_Select = Unittype
                End Select
            ' Every other category returns the input key unchanged.
            Case Else
                GEN_Combo_TimeUnit_Select = Unittype

        End Select

    End Function
    ''' <summary>
    ''' Holds a single entry, so index 0 is the only possible selection.
    ''' </summary>
    Public Sub Combo_Type_Liquid(ByRef cboType_Liquid As ComboBox)

        cboType_Liquid.DropDownStyle = ComboBoxStyle.DropDownList

        ' Created : October 2013
        cboType_Liquid.Items.Clear()

        ' pure water
        cboType_Liquid.Items.Insert(0, "pure water")

    End Sub

    ''' <summary>
    ''' The entries depend on the control version setting. Version 2021 or lower gives three entries
    ''' with "profiles" at index 2. Any later version splits "composite" into two entries, which
    ''' moves "profiles" to index 3. A "free" license then overrides both lists.
    ''' </summary>
    Public Sub Combo_Type_Heterogeneity(ByRef cboType_Het As ComboBox)

        cboType_Het.DropDownStyle = ComboBoxStyle.DropDownList

        ' Created : January 2006
        cboType_Het.Items.Clear()

        ' homogeneous
        If GEN_Defaut.GEN_Info.Control_version <= 2021 Then
            cboType_Het.Items.Insert(0, "homogeneous")
            ' composite
            cboType_Het.Items.Insert(1, "composite")
            ' profiles
            cboType_Het.Items.Insert(2, "profiles")

        Else
            ' since 2023/02
            'Old version below 2021 do not correspond to true tests
            cboType_Het.Items.Insert(0, "homogeneous")
            ' composite_one_Pc_curve
            cboType_Het.Items.Insert(1, "composite one Pc curve")
            ' composite_many_Pc_curves
            cboType_Het.Items.Insert(2, "composite many Pc curves")
            ' profiles
            cboType_Het.Items.Insert(3, "profiles")
        End If

        ' This check runs after the version-based fill and reduces the list to "homogeneous"
        ' alone. Unlike Combo_Analytical_Type, it reads the license type without first replacing
        ' Nothing with an empty string.
        If Company.LicenseType = "free" Then
            cboType_Het.Items.Clear()
            ' homogeneous
            cboType_Het.Items.Insert(0, "homogeneous")
        End If
    End Sub

    ''' <summary>
    ''' Four gas entries at fixed indices 0 to 3.
    ''' </summary>
    Public Sub Combo_Type_Gas(ByRef cboType_Gas As ComboBox)
        cboType_Gas.DropDownStyle = ComboBoxStyle.DropDownList
        ' Created : January 2006
        cboType_Gas.Items.Clear()

        ' air
        cboType_Gas.Items.Insert(0, "air")
        ' N2
        cboType_Gas.Items.Insert(1, "N2")
        ' He
        cboType_Gas.Items.Insert(2, "He")
        ' CO2
        cboType_Gas.Items.Insert(3, "CO2")
    End Sub

    ' added 24/01/2020 
    Public Sub combo_DAQ_Channel(ByRef loCbo As ComboBox)

        loCbo.DropDownStyle = ComboBoxStyle.DropDownList

        ' A Short serves as both the loop counter and the insert position of the entries added
        ' after the loop.
        Dim liIndice As Short
        ' Comment : Differential  mode (DA sub-routines ?)
        loCbo.Items.Clear()
        ' Inserts "0 SE" through "7 SE" at indices 0 to 7. The & operator turns the number into
        ' text.
        For liIndice = 0 To 7
            loCbo.Items.Insert(liIndice, liIndice & " SE")
        Next
        ' When the For loop ends, the counter has moved one past its upper bound to 8, so "CTR"
        ' goes to index 8, straight after the last channel.
        loCbo.Items.Insert(liIndice, "CTR")

        ' A missing subcategory is replaced with an empty string in the shared GEN_Info setting,
        ' which later readers of that setting will also see.
        If IsNothing(GEN_Defaut.GEN_Info.SousCategorie) = True Then GEN_Defaut.GEN_Info.SousCategorie = ""
        ' "RS232" is added at index 9, after "CTR", only for the "DarcyCap" subcategory (matched
        ' case-insensitively). Otherwise the list ends at index 8.
        If GEN_Defaut.GEN_Info.SousCategorie = "DarcyCap" Then
            loCbo.Items.Insert(liIndice + 1, "RS232")
        End If

    End Sub

    Public Sub combo_DAQ_Gain(ByRef loCbo As ComboBox)

        loCbo.DropDownStyle = ComboBoxStyle.DropDownList

        ' Comment : DA sin routines

        With loCbo
            .Items.Clear()
            ' Four input ranges ordered from widest (index 0) to narrowest (index 3).
            .Items.Insert(0, "-10/+10V")
            .Items.Insert(1, "-5/+5V")
            .Items.Insert(2, "-2/+2V")
            .Items.Insert(3, "-1/+1V")
        End With

    End Sub

    ''' <summary>
    ''' Fills the combo with a fixed "no correction" entry followed by the names of the files in
    ''' Path that match the filter. With an empty Path, only "no correction" is listed.
    ''' </summary>
    Public Sub GEN_Combo_File_List(ByRef loCbo As ComboBox, ByRef Path As String, Optional ByRef Filter_Renamed As String = "")

        ' A runtime error, for example while reading the directory, is skipped. The combo keeps
        ' whatever entries were added before the error.
        On Error Resume Next

        ' 20/02/2020
        loCbo.DropDownStyle = ComboBoxStyle.DropDownList

        ' An empty filter becomes "*.*" so that every file matches. The parameter is ByRef, so a
        ' variable the caller passed in also ends up holding "*.*".
        If Filter_Renamed = vbNullString Then Filter_Renamed = "*.*"

        Dim liIndice As Short
        With loCbo
            .Items.Clear()
            ' liIndice is never assigned and keeps the default Short value 0, so "no correction"
            ' is always index 0 and the files added with Add start at index 1.
            .Items.Insert(liIndice, "no correction")
            ' fill the combo with the files <*.*> in <path> directory
            If Path <> vbNullString Then
                Dim fichier As String
                ' Path and filter are joined with no separator between them, so Path must already
                ' end with a directory separator for the pattern to look inside that directory.
                ' Dir with a pattern starts a new search and returns the first matching file name,
                ' without its directory, or an empty string if nothing matches.
                fichier = Dir(Path & Filter_Renamed)

                ' An empty string from Dir marks the end of the search, so an empty first result
                ' adds no files at all.
                While fichier <> vbNullString
                    .Items.Add(fichier)
                    ' Dir with no argument returns the next match of the search started above, so
                    ' no other call to Dir with a pattern may run inside this loop.
                    fichier = Dir()
                End While
            End If
        End With

    End Sub


End Module
