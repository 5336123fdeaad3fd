''' <summary>
''' Defines the measurement units the program can show. Each physical quantity gets a small integer
''' code, and each code owns a pair of parallel arrays: display labels and scale factors.
''' SetUnitsArray fills the shared UnitsUnits table, indexed by those codes. It must run before any
''' entry is read, because the arrays inside each Units element start unallocated. A factor is how
''' many of that unit make one of the quantity's reference unit, the entry whose factor is 1.0; for
''' example, 1 m is 1000 mm. Temperature scales also have an offset, so ConvertTempUnits converts
''' Celsius and Fahrenheit with explicit formulas.
''' </summary>
Module modUnits ' Swapped Unit Enum Values & start from 0 (29 Aug 02)

#Region "Public Consts"

''' <summary>
''' At -1 this code lies below the lowest array index, so it can never address UnitsUnits or
''' UnitsSetup; code holding it has to test for it before indexing.
''' </summary>
Public Const Unit_None As Short = -1

	''' <summary>
	''' The codes run without gaps from 0 to 39 and double as indexes into UnitsUnits and
	''' UnitsSetup. Renumbering one changes which table slot SetUnitsArray fills for that quantity.
	''' </summary>
	Public Const Unit_Distance As Short = 0
	Public Const Unit_Velocity As Short = 1
	Public Const Unit_Accel As Short = 2
	Public Const Unit_Jerk As Short = 3

	''' <summary>
	''' The angular quantities mirror the four linear ones above, but their tables use degrees
	''' rather than metres as the reference unit.
	''' </summary>
	Public Const Unit_AngularDistance As Short = 4
	Public Const Unit_AngularVelocity As Short = 5
	Public Const Unit_AngularAccel As Short = 6
	Public Const Unit_AngularJerk As Short = 7

	Public Const Unit_Incline As Short = 8
	Public Const Unit_Temp As Short = 9
	Public Const Unit_Elev As Short = 10

	Public Const Unit_Time As Short = 11
	Public Const Unit_Capacitance As Short = 12
	Public Const Unit_Inductance As Short = 13
	''' <summary>
	''' Every code after this one sits one higher than the last, so inserting a new code in the
	''' middle means shifting all later values to keep them unique and contiguous.
	''' </summary>
	Public Const Unit_Lead As Short = 14 'New (29 Aug 02)
	Public Const Unit_Mass As Short = 15
	Public Const Unit_Density As Short = 16
	Public Const Unit_Inertia As Short = 17
	Public Const Unit_Force As Short = 18
	Public Const Unit_ForceConstant As Short = 19
	Public Const Unit_Torque As Short = 20
	Public Const Unit_TorqueConstant As Short = 21
	Public Const Unit_LinearRigidity As Short = 22
	Public Const Unit_TorsionalRigidity As Short = 23
	Public Const Unit_Backlash As Short = 24

	Public Const Unit_Power As Short = 25
	Public Const Unit_EnergyDissipation As Short = 26
	Public Const Unit_Efficiency As Short = 27
	Public Const Unit_Current As Short = 28
	Public Const Unit_Voltage As Short = 29
	Public Const Unit_Energy As Short = 30
	Public Const Unit_Resistance As Short = 31
	Public Const Unit_VoltageConstantLinear As Short = 32
	Public Const Unit_VoltageConstantRotary As Short = 33
	Public Const Unit_DutyCycle As Short = 34
	Public Const Unit_ShaftSpeed As Short = 35
	Public Const Unit_ServiceLife As Short = 36
	Public Const Unit_Length As Short = 37
	Public Const Unit_DutyCycleTime As Short = 38 ' (12 Sep 02)
	''' <summary>
	''' This is the highest code, and NUM_UNIT_TYPES is derived from it, so a new last code must
	''' replace this one in that expression.
	''' </summary>
	Public Const Unit_InverterFrequency As Short = 39


	''' <summary>
	''' 39 + 1 = 40, the count of codes from 0 to 39; both arrays below are declared with upper
	''' bound NUM_UNIT_TYPES - 1 and so get exactly 40 slots.
	''' </summary>
	Public Const NUM_UNIT_TYPES As Short = Unit_InverterFrequency + 1

#End Region

#Region "Public Type"

	''' <summary>
	''' Holds one quantity's unit list. Value(i) and Display(i) describe the same unit, so both
	''' arrays must always have the same upper bound.
	''' </summary>
	Public Structure Units
		''' <summary>
		''' Scale factors: a quantity expressed in the reference unit (the entry equal to 1.0) times
		''' Value(i) gives the amount in unit i.
		''' </summary>
		Dim Value() As Double
		''' <summary>
		''' Labels shown for each unit, matched by index to Value.
		''' </summary>
		Dim Display() As String
	End Structure

#End Region

#Region "Public Variables"

	''' <summary>
	''' One Units element per quantity code, slots 0 to 39. The inner arrays remain Nothing until
	''' SetUnitsArray ReDims them, so reading one earlier raises a NullReferenceException.
	''' </summary>
	Public UnitsUnits(NUM_UNIT_TYPES - 1) As Units
	''' <summary>
	''' One Short per quantity code, using the same indexes as UnitsUnits.
	''' </summary>
	Public UnitsSetup(NUM_UNIT_TYPES - 1) As Short


#End Region

#Region "SetUnitsArray - initialize all units"
	''' <summary>
	''' Rebuilds every quantity's table from scratch. Each block sets u to a code, ReDims both
	''' arrays to the same upper bound, then fills label and factor pairs, so calling it again
	''' resets any changes made to the table.
	''' </summary>
	Public Sub SetUnitsArray()

		Dim u As Short

		Dim uIndex As Short
		' This offset is added to every code below; at 0 each u equals its constant, which already
		' matches the zero-based array slots.
		uIndex = 0

		' Units of distance ///////////////////////////////////////////////////
		u = Unit_Distance + uIndex
		' ReDim takes the upper bound, so 6 creates seven slots, indexes 0 to 6. Entries 0 to 6
		' below must stay in step with these bounds in both arrays.
		ReDim UnitsUnits(u).Display(6)
		ReDim UnitsUnits(u).Value(6)
		UnitsUnits(u).Display(0) = "m" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mm" : UnitsUnits(u).Value(1) = 1000.0#
		' Character code 181 is the micro sign in the common Western code page, so this reads as
		' micrometres; later tables type µ directly instead.
		UnitsUnits(u).Display(2) = Chr(181) & "m" : UnitsUnits(u).Value(2) = 1000000.0#
		UnitsUnits(u).Display(3) = "km" : UnitsUnits(u).Value(3) = 0.001
		' 39.3700787... is 1 / 0.0254, the number of inches in one metre.
		UnitsUnits(u).Display(4) = "in" : UnitsUnits(u).Value(4) = 39.37007874015748
		UnitsUnits(u).Display(5) = "ft" : UnitsUnits(u).Value(5) = 3.280839895013124
		UnitsUnits(u).Display(6) = "mile" : UnitsUnits(u).Value(6) = 0.0006213711922


		' Units of velocity ///////////////////////////////////////////////////
		u = Unit_Velocity + uIndex
		ReDim UnitsUnits(u).Display(8)
		ReDim UnitsUnits(u).Value(8)
		UnitsUnits(u).Display(0) = "m/s" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mm/s" : UnitsUnits(u).Value(1) = 1000.0#
		' 1 m/s covers 60 m in a minute; the factor of 60 counts the seconds per minute.
		UnitsUnits(u).Display(2) = "m/min" : UnitsUnits(u).Value(2) = 60.0#
		UnitsUnits(u).Display(3) = "km/h" : UnitsUnits(u).Value(3) = 3.6
		UnitsUnits(u).Display(4) = "in/s" : UnitsUnits(u).Value(4) = 39.37007874015748
		' This factor is the inches per metre times 60 seconds: 39.37007874 × 60 = 2362.2047.
		UnitsUnits(u).Display(5) = "in/min" : UnitsUnits(u).Value(5) = 2362.2047244094488
		UnitsUnits(u).Display(6) = "ft/s" : UnitsUnits(u).Value(6) = 3.280839895013124
		UnitsUnits(u).Display(7) = "ft/min" : UnitsUnits(u).Value(7) = 196.85039370078744
		UnitsUnits(u).Display(8) = "mile/h" : UnitsUnits(u).Value(8) = 2.236936292


		' Units of acceleration ///////////////////////////////////////////////
		u = Unit_Accel + uIndex
		ReDim UnitsUnits(u).Display(4)
		ReDim UnitsUnits(u).Value(4)
		UnitsUnits(u).Display(0) = "m/s²" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mm/s²" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = "in/s²" : UnitsUnits(u).Value(2) = 39.37007874015748
		UnitsUnits(u).Display(3) = "ft/s²" : UnitsUnits(u).Value(3) = 3.280839895013124
		' A per-minute-squared unit scales by 60² = 3600, so 3.2808399 × 3600 = 11811.0236 ft/min²
		' per m/s².
		UnitsUnits(u).Display(4) = "ft/min²" : UnitsUnits(u).Value(4) = 11811.023622047244

		' Units of jerk ///////////////////////////////////////////////////////
		u = Unit_Jerk + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		UnitsUnits(u).Display(0) = "m/s³" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mm/s³" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = "in/s³" : UnitsUnits(u).Value(2) = 39.37007874015748
		UnitsUnits(u).Display(3) = "ft/s³" : UnitsUnits(u).Value(3) = 3.280839895013124


		'*****************************************************************
		'*****************************************************************
		'** Rotary Table																										*
		'*****************************************************************
		'*****************************************************************
		' Angular Units Distance: deg, rev, rad. 27 Aug 02

		' Units of angular distance ///////////////////////////////////////////
		u = Unit_AngularDistance + uIndex
		ReDim UnitsUnits(u).Display(2)
		ReDim UnitsUnits(u).Value(2)
		' Degrees are the angular reference. A radian factor of π/180 = 0.0174533 and a revolution
		' factor of 1/360 = 0.0027778 follow from that.
		UnitsUnits(u).Display(0) = "°" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "rad" : UnitsUnits(u).Value(1) = 0.017453292519943278
		UnitsUnits(u).Display(2) = "rev" : UnitsUnits(u).Value(2) = 0.002777777777777778

		' Units of angular velocity ///////////////////////////////////////////
		u = Unit_AngularVelocity + uIndex
		ReDim UnitsUnits(u).Display(5)
		ReDim UnitsUnits(u).Value(5)
		UnitsUnits(u).Display(0) = "°/s" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "°/min" : UnitsUnits(u).Value(1) = 60.0#
		UnitsUnits(u).Display(2) = "rad/s" : UnitsUnits(u).Value(2) = 0.017453292519943278
		UnitsUnits(u).Display(3) = "rad/min" : UnitsUnits(u).Value(3) = 1.0471975511965967
		UnitsUnits(u).Display(4) = "rev/s" : UnitsUnits(u).Value(4) = 0.002777777777777778
		' 1 °/s is 1/360 rev per second; times 60 seconds that is 1/6 = 0.1667 rpm.
		UnitsUnits(u).Display(5) = "rpm" : UnitsUnits(u).Value(5) = 0.16666666666666669

		' Units of angular acceleration ///////////////////////////////////////
		u = Unit_AngularAccel + uIndex
		ReDim UnitsUnits(u).Display(5)
		ReDim UnitsUnits(u).Value(5)
		UnitsUnits(u).Display(0) = "°/s²" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "°/min²" : UnitsUnits(u).Value(1) = 3600.0#
		UnitsUnits(u).Display(2) = "rad/s²" : UnitsUnits(u).Value(2) = 0.017453292519943278
		' The radian factor 0.0174533 × 3600 = 62.8319 rad/min² for each °/s².
		UnitsUnits(u).Display(3) = "rad/min²" : UnitsUnits(u).Value(3) = 62.83185307179586
		UnitsUnits(u).Display(4) = "rev/s²" : UnitsUnits(u).Value(4) = 0.002777777777777778
		' 3600 / 360 = 10 rev/min² for each °/s².
		UnitsUnits(u).Display(5) = "rev/min²" : UnitsUnits(u).Value(5) = 10.0#

		' Units of angular jerk ///////////////////////////////////////////////
		u = Unit_AngularJerk + uIndex
		ReDim UnitsUnits(u).Display(2)
		ReDim UnitsUnits(u).Value(2)
		UnitsUnits(u).Display(0) = "°/s³" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "rad/s³" : UnitsUnits(u).Value(1) = 0.017453292519943278
		UnitsUnits(u).Display(2) = "rev/s³" : UnitsUnits(u).Value(2) = 0.002777777777777778

		' Incline has a single entry in degrees, so only index 0 exists for this code.
		u = Unit_Incline + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "°" : UnitsUnits(u).Value(0) = 1.0#

		' Units of temperature ////////////////////////////////////////////////
		u = Unit_Temp + uIndex
		ReDim UnitsUnits(u).Display(1)
		ReDim UnitsUnits(u).Value(1)
		UnitsUnits(u).Display(0) = "°C" : UnitsUnits(u).Value(0) = 1.0#
		' This factor scales only the size of a degree, 5/9. The 32° offset between the scales is
		' not in the table; ConvertTempUnits applies it.
		UnitsUnits(u).Display(1) = "°F" : UnitsUnits(u).Value(1) = 0.5555555555555556

		' Units of elevation //////////////////////////////////////////////////
		u = Unit_Elev + uIndex
		ReDim UnitsUnits(u).Display(1)
		ReDim UnitsUnits(u).Value(1)
		UnitsUnits(u).Display(0) = "m" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "ft" : UnitsUnits(u).Value(1) = 3.280839895013124

		' Units of time ///////////////////////////////////////////////////////
		u = Unit_Time + uIndex
		ReDim UnitsUnits(u).Display(4)
		ReDim UnitsUnits(u).Value(4)
		UnitsUnits(u).Display(0) = "s" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "ms" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = Chr(181) & "s" : UnitsUnits(u).Value(2) = 1000000.0#
		UnitsUnits(u).Display(3) = "min" : UnitsUnits(u).Value(3) = 0.016666666666666666
		' One second is 1/60 min and 1/3600 h, giving 0.0166667 and 0.000277778.
		UnitsUnits(u).Display(4) = "h" : UnitsUnits(u).Value(4) = 0.0002777777777777778

		' Units of capacitance ////////////////////////////////////////////////
		u = Unit_Capacitance + uIndex
		ReDim UnitsUnits(u).Display(2)
		ReDim UnitsUnits(u).Value(2)
		UnitsUnits(u).Display(0) = "F" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mF" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = "µF" : UnitsUnits(u).Value(2) = 1000000.0#

		' Units of inductance /////////////////////////////////////////////////
		u = Unit_Inductance + uIndex
		ReDim UnitsUnits(u).Display(2)
		ReDim UnitsUnits(u).Value(2)
		UnitsUnits(u).Display(0) = "H" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mH" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = "µH" : UnitsUnits(u).Value(2) = 1000000.0#

		' Units of lead ///////////////////////////////////////////////////////
		u = Unit_Lead + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		UnitsUnits(u).Display(0) = "rev/m" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mm/rev" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = "rev/in" : UnitsUnits(u).Value(2) = 0.0254
		UnitsUnits(u).Display(3) = "in/rev" : UnitsUnits(u).Value(3) = 39.37007874015748

		' Units of mass ///////////////////////////////////////////////////////
		u = Unit_Mass + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		UnitsUnits(u).Display(0) = "kg" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "g" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = "lb" : UnitsUnits(u).Value(2) = 2.20462
		UnitsUnits(u).Display(3) = "oz" : UnitsUnits(u).Value(3) = 35.27392

		' Units of density ////////////////////////////////////////////////////
		u = Unit_Density + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		UnitsUnits(u).Display(0) = "kg/m³" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "g/cm³" : UnitsUnits(u).Value(1) = 0.001
		UnitsUnits(u).Display(2) = "lb/in³" : UnitsUnits(u).Value(2) = 0.000036127292
		UnitsUnits(u).Display(3) = "oz/in³" : UnitsUnits(u).Value(3) = 0.000578036672

		' Units of inertia ////////////////////////////////////////////////////
		u = Unit_Inertia + uIndex
		ReDim UnitsUnits(u).Display(4)
		ReDim UnitsUnits(u).Value(4)
		' Going from m² to cm² squares the factor of 100, giving 10000.
		UnitsUnits(u).Display(0) = "kg-m²" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "kg-cm²" : UnitsUnits(u).Value(1) = 10000.0#
		UnitsUnits(u).Display(2) = "lb-ft-s²" : UnitsUnits(u).Value(2) = 0.737562
		UnitsUnits(u).Display(3) = "lb-in-s²" : UnitsUnits(u).Value(3) = 8.85075
		UnitsUnits(u).Display(4) = "oz-in-s²" : UnitsUnits(u).Value(4) = 141.643

		' Units of force //////////////////////////////////////////////////////
		u = Unit_Force + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		UnitsUnits(u).Display(0) = "N" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "kN" : UnitsUnits(u).Value(1) = 0.001
		UnitsUnits(u).Display(2) = "lb" : UnitsUnits(u).Value(2) = 0.2248089431
		UnitsUnits(u).Display(3) = "oz" : UnitsUnits(u).Value(3) = 3.59694309

		' Units of torque /////////////////////////////////////////////////////
		u = Unit_Torque + uIndex
		ReDim UnitsUnits(u).Display(4)
		ReDim UnitsUnits(u).Value(4)
		UnitsUnits(u).Display(0) = "Nm" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "kN-m" : UnitsUnits(u).Value(1) = 0.001
		UnitsUnits(u).Display(2) = "lb-ft" : UnitsUnits(u).Value(2) = 0.737561033
		UnitsUnits(u).Display(3) = "lb-in" : UnitsUnits(u).Value(3) = 8.85075
		UnitsUnits(u).Display(4) = "oz-in" : UnitsUnits(u).Value(4) = 141.611646

		' Units of force constant /////////////////////////////////////////////
		' For electromagnetic motors
		u = Unit_ForceConstant + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		' The force-constant factors repeat the force table's, because dividing both sides by
		' amperes leaves the scaling between N, kN, lb and oz unchanged.
		UnitsUnits(u).Display(0) = "N/A" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "kN/A" : UnitsUnits(u).Value(1) = 0.001
		UnitsUnits(u).Display(2) = "lb/A" : UnitsUnits(u).Value(2) = 0.2248089431
		UnitsUnits(u).Display(3) = "oz/A" : UnitsUnits(u).Value(3) = 3.59694309

		' Units of torque constant ////////////////////////////////////////////
		' For electromagnetic (rotary) motors
		u = Unit_TorqueConstant + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		' This table matches the torque factors but has no kN-m entry, so its indexes are one
		' lower: lb-ft is index 1 here but index 2 under Unit_Torque. An index chosen in one table
		' does not carry over to the other.
		UnitsUnits(u).Display(0) = "Nm/A" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "lb-ft/A" : UnitsUnits(u).Value(1) = 0.737561033
		UnitsUnits(u).Display(2) = "lb-in/A" : UnitsUnits(u).Value(2) = 8.85075
		UnitsUnits(u).Display(3) = "oz-in/A" : UnitsUnits(u).Value(3) = 141.611646

		' Units of rigidity constant (linear) /////////////////////////////////
		u = Unit_LinearRigidity + uIndex
		ReDim UnitsUnits(u).Display(4)
		ReDim UnitsUnits(u).Value(4)
		UnitsUnits(u).Display(0) = "N/m" : UnitsUnits(u).Value(0) = 1.0#
		' One N/µm equals 10^6 N/m, so 1 N/m is 0.000001 N/µm; kN/µm adds a further factor of
		' 1/1000.
		UnitsUnits(u).Display(1) = "N/µm" : UnitsUnits(u).Value(1) = 0.000001
		UnitsUnits(u).Display(2) = "kN/µm" : UnitsUnits(u).Value(2) = 0.000000001
		UnitsUnits(u).Display(3) = "lb/ft" : UnitsUnits(u).Value(3) = 0.0685307
		UnitsUnits(u).Display(4) = "lb/in" : UnitsUnits(u).Value(4) = 0.00571102

		'Units of rigidity constant (torsion) ////////////////////////////////
		u = Unit_TorsionalRigidity + uIndex
		ReDim UnitsUnits(u).Display(1)
		ReDim UnitsUnits(u).Value(1)
		UnitsUnits(u).Display(0) = "Nm/arcmin" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "lb-in/arcmin" : UnitsUnits(u).Value(1) = 8.85075


		' Units of backlash ///////////////////////////////////////////////////
		u = Unit_Backlash + uIndex
		ReDim UnitsUnits(u).Display(3)
		ReDim UnitsUnits(u).Value(3)
		' Arcminutes are the reference here: 1 arcmin is 1/60° and 1/21600 rev, giving 0.0166667
		' and 0.0000462963.
		UnitsUnits(u).Display(0) = "arcmin" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "°" : UnitsUnits(u).Value(1) = 0.016666666666666666
		UnitsUnits(u).Display(2) = "rad" : UnitsUnits(u).Value(2) = 0.0002908882086657213
		UnitsUnits(u).Display(3) = "rev" : UnitsUnits(u).Value(3) = 0.000046296296296296294

		' Units of power //////////////////////////////////////////////////////
		u = Unit_Power + uIndex
		ReDim UnitsUnits(u).Display(2)
		ReDim UnitsUnits(u).Value(2)
		UnitsUnits(u).Display(0) = "W" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "kW" : UnitsUnits(u).Value(1) = 0.001
		UnitsUnits(u).Display(2) = "HP" : UnitsUnits(u).Value(2) = 0.0013410220895631437



		' Units of energy dissipation constant ////////////////////////////////
		u = Unit_EnergyDissipation + uIndex
		ReDim UnitsUnits(u).Display(2)
		ReDim UnitsUnits(u).Value(2)
		' These factors repeat the power table's, since multiplying every unit by seconds leaves
		' the ratios between W, kW and HP the same.
		UnitsUnits(u).Display(0) = "Ws" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "kWs" : UnitsUnits(u).Value(1) = 0.001
		UnitsUnits(u).Display(2) = "HPs" : UnitsUnits(u).Value(2) = 0.0013410220895631437

		' Units of efficiency /////////////////////////////////////////////////
		u = Unit_Efficiency + uIndex
		ReDim UnitsUnits(u).Display(1)
		ReDim UnitsUnits(u).Value(1)
		UnitsUnits(u).Display(0) = "1" : UnitsUnits(u).Value(0) = 1.0#
		' A plain ratio of 1 is displayed as 100 %.
		UnitsUnits(u).Display(1) = "%" : UnitsUnits(u).Value(1) = 100.0#

		' Units of current ////////////////////////////////////////////////////
		u = Unit_Current + uIndex
		' Single-unit quantities get both arrays with upper bound 0, so index 0 is the only valid
		' index and its factor is 1.0.
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "A" : UnitsUnits(u).Value(0) = 1.0#

		' Units of voltage ////////////////////////////////////////////////////
		u = Unit_Voltage + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "V" : UnitsUnits(u).Value(0) = 1.0#

		' Units of energy /////////////////////////////////////////////////////
		u = Unit_Energy + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "J" : UnitsUnits(u).Value(0) = 1.0#

		' Units of resistance /////////////////////////////////////////////////
		u = Unit_Resistance + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "Ohms" : UnitsUnits(u).Value(0) = 1.0#

		' Unit type added (23 Nov 99) /////////////////////////////////////////
		' Voltage constant - linear motor /////////////////////////////////////
		u = Unit_VoltageConstantLinear + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "Vs/m" : UnitsUnits(u).Value(0) = 1.0#

		' Unit type added (13 Jan 99) /////////////////////////////////////////
		' Voltage constant - rotary motor /////////////////////////////////////
		u = Unit_VoltageConstantRotary + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "V/1000/min" : UnitsUnits(u).Value(0) = 1.0#

		' Unit Type Added (31 Aug 99) /////////////////////////////////////////
		' Unit Type = Duty Cycle ( % ) ////////////////////////////////////////
		' Percentage //////////////////////////////////////////////////////////
		u = Unit_DutyCycle + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "%" : UnitsUnits(u).Value(0) = 1.0#

		' Unit Type Added (31 Aug 99) /////////////////////////////////////////
		' Unit Type = Shaft / Rotary Speed /////////////////////////////////////////
		' Standard Rotary Speed Distances
		u = Unit_ShaftSpeed + uIndex
		ReDim UnitsUnits(u).Display(5)
		ReDim UnitsUnits(u).Value(5)
		' In this table rpm, at index 5, is the reference with factor 1, not index 0. 1 rpm is
		' 360° per 60 s = 6 °/s, which is why these factors differ from the Unit_AngularVelocity
		' table despite the same labels.
		UnitsUnits(u).Display(0) = "°/s" : UnitsUnits(u).Value(0) = 6.0#
		UnitsUnits(u).Display(1) = "°/min" : UnitsUnits(u).Value(1) = 360.0#
		UnitsUnits(u).Display(2) = "rad/s" : UnitsUnits(u).Value(2) = 0.10471975511965967
		UnitsUnits(u).Display(3) = "rad/min" : UnitsUnits(u).Value(3) = 6.28318530717958
		UnitsUnits(u).Display(4) = "rev/s" : UnitsUnits(u).Value(4) = 0.016666666666666666
		UnitsUnits(u).Display(5) = "rpm" : UnitsUnits(u).Value(5) = 1.0#


		' Unit Type Added (27 Aug 02) /////////////////////////////////////////
		' Unit Type = SERVICE LIFE  ///////////////////////////////////////////
		u = Unit_ServiceLife + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "h" : UnitsUnits(u).Value(0) = 1.0#

		' Unit Type Added (Length)
		u = Unit_Length + uIndex
		' This table is the distance table without km and mile, so index positions diverge: in is
		' index 3 here but index 4 under Unit_Distance.
		ReDim UnitsUnits(u).Display(4)
		ReDim UnitsUnits(u).Value(4)
		UnitsUnits(u).Display(0) = "m" : UnitsUnits(u).Value(0) = 1.0#
		UnitsUnits(u).Display(1) = "mm" : UnitsUnits(u).Value(1) = 1000.0#
		UnitsUnits(u).Display(2) = Chr(181) & "m" : UnitsUnits(u).Value(2) = 1000000.0#
		UnitsUnits(u).Display(3) = "in" : UnitsUnits(u).Value(3) = 39.37007874015748
		UnitsUnits(u).Display(4) = "ft" : UnitsUnits(u).Value(4) = 3.280839895013124

		' Unit Type Added (29 Aug)
		u = Unit_DutyCycleTime + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "min" : UnitsUnits(u).Value(0) = 1.0#

		' The last code, Unit_InverterFrequency, ends the fill. A code added after it needs its
		' own block here, or its element keeps Nothing arrays.
		u = Unit_InverterFrequency + uIndex
		ReDim UnitsUnits(u).Display(0)
		ReDim UnitsUnits(u).Value(0)
		UnitsUnits(u).Display(0) = "kHz" : UnitsUnits(u).Value(0) = 1.0#


	End Sub
#End Region

#Region "ConvertTempUnits"
	''' <summary>
	''' Converts temperatures by label rather than by table index, because °C and °F differ by an
	''' offset that a single factor cannot express. The ByRef arguments are only read.
	''' </summary>
	Public Function ConvertTempUnits(ByRef dValue As Double, ByRef FromUnits As String, ByRef ToUnits As String) As Double
		' Identical labels return the input value unchanged.
		If FromUnits = ToUnits Then
			ConvertTempUnits = dValue
		ElseIf FromUnits = "°C" And ToUnits = "°F" Then
			' For example, 100 °C gives 1.8 × 100 + 32 = 212 °F.
			ConvertTempUnits = 1.8 * dValue + 32
		Else
			' Every other label pair lands here and is treated as °F to °C; for example, 212 gives
			' (212 - 32) × 5/9 = 100. Labels are compared as exact strings, so they must match the
			' ones stored in the temperature table.
			ConvertTempUnits = 0.5555555555555556 * (dValue - 32)
		End If

	End Function
#End Region


End Module
