/*
 * Holds three groups of static helpers: pass-through pointer helpers and float math wrappers, a
 * chain of per-cylinder calculations on an eRCM_Kernel.MMSUnit, and accessors on a
 * ProSimLibWrapper with unit conversions. The MMSUnit methods address fields by raw byte offsets
 * from the unit pointer and loop over a cylinder count read at offset 68. Per-cylinder scalars sit
 * 4 bytes apart, and per-degree tables hold 360 floats (1440 bytes) per cylinder. These methods
 * feed each other through shared offsets. SmoothDWHandQuadCoefficients must precede
 * SetBallAreaEccentricityRatios, which precedes SetBaseBallSubareaRatios and
 * SetQuadraticCoefficients. InterpolateEccentricityRatios needs SetDWHandCoefficients and the
 * smoothing, and SetEccentricHandCoefficients reads the ball-area, base-ball and interpolation
 * results. The wrapper accessors pass the int in the wrapper's first four bytes to diq and act on
 * the returned SFAStreamCalculator.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Each Assign overload leaves *self unchanged and returns it, so an assignment expression
	/// yields its left operand.
	/// </summary>
	[SpecialName]
	internal static unsafe std.ov* Assign(std.ov* self, std.ov* other)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.oz* Assign(std.oz* self, std.oz* other)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.pd* Assign(std.pd* self, std.pd* other)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.ph* Assign(std.ph* self, std.ph* other)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.pk* Assign(std.pk* self, std.pk* other)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.ji* Assign(std.ji* self, std.ji* other)
	{
		return self;
	}

	/// <summary>
	/// Each Forward overload returns the pointer it is given, with no other effect.
	/// </summary>
	internal static unsafe std.ov* Forward(std.ov* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.ou** Forward(std.ou** _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.oz* Forward(std.oz* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.oy** Forward(std.oy** _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.pd* Forward(std.pd* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.pc** Forward(std.pc** _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.ph* Forward(std.ph* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.pg** Forward(std.pg** _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.pk* Forward(std.pk* _Arg)
	{
		return _Arg;
	}

	internal static unsafe eRCM_Kernel.classZMethods.ProSimPreCalcDataType** Forward(eRCM_Kernel.classZMethods.ProSimPreCalcDataType** _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.ji* Forward(std.ji* _Arg)
	{
		return _Arg;
	}

	internal static unsafe uint** Forward(uint** _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Fills a three-pointer range in the order first, last, end, storing each pointer as a 4-byte
	/// int at offsets 0, 4 and 8, then returns the same range pointer. The other InitRange
	/// overloads use the identical layout for their element types.
	/// </summary>
	internal static unsafe std.mn* InitRange(std.mn* range, uint* _First, uint* _Last, uint* _End)
	{
		*(int*)range = (int)_First;
		*(int*)((byte*)range + 4) = (int)_Last;
		*(int*)((byte*)range + 8) = (int)_End;
		return range;
	}

	internal static unsafe std.pz* InitRange(std.pz* range, eRCM_Kernel.classZMethods.ProSimPreCalcDataType* _First, eRCM_Kernel.classZMethods.ProSimPreCalcDataType* _Last, eRCM_Kernel.classZMethods.ProSimPreCalcDataType* _End)
	{
		*(int*)range = (int)_First;
		*(int*)((byte*)range + 4) = (int)_Last;
		*(int*)((byte*)range + 8) = (int)_End;
		return range;
	}

	internal static unsafe std.py* InitRange(std.py* range, std.pg* _First, std.pg* _Last, std.pg* _End)
	{
		*(int*)range = (int)_First;
		*(int*)((byte*)range + 4) = (int)_Last;
		*(int*)((byte*)range + 8) = (int)_End;
		return range;
	}

	internal static unsafe std.pn* InitRange(std.pn* range, std.pc* _First, std.pc* _Last, std.pc* _End)
	{
		*(int*)range = (int)_First;
		*(int*)((byte*)range + 4) = (int)_Last;
		*(int*)((byte*)range + 8) = (int)_End;
		return range;
	}

	internal static unsafe std.qb* InitRange(std.qb* range, std.oy* _First, std.oy* _Last, std.oy* _End)
	{
		*(int*)range = (int)_First;
		*(int*)((byte*)range + 4) = (int)_Last;
		*(int*)((byte*)range + 8) = (int)_End;
		return range;
	}

	internal static unsafe std.qa* InitRange(std.qa* range, std.ou* _First, std.ou* _Last, std.ou* _End)
	{
		*(int*)range = (int)_First;
		*(int*)((byte*)range + 4) = (int)_Last;
		*(int*)((byte*)range + 8) = (int)_End;
		return range;
	}

	/// <summary>
	/// Placement form of new: no memory is allocated and the size and tag arguments are not read.
	/// The caller's storage at _Where is returned as the object's address.
	/// </summary>
	internal static unsafe void* @new(uint __unnamed000, void* _Where, p.__clr_placement_new_t __unnamed002)
	{
		return _Where;
	}

	/// <summary>
	/// Each float math wrapper widens its arguments to double, calls the System.Math function and
	/// narrows the result to float. Log of zero yields negative infinity and log of a negative
	/// value yields NaN, rather than throwing.
	/// </summary>
	internal static float cosf(float _X)
	{
		return (float)Math.Cos(_X);
	}

	internal static float logf(float _X)
	{
		return (float)Math.Log(_X);
	}

	internal static float powf(float _X, float _Y)
	{
		return (float)Math.Pow(_X, _Y);
	}

	internal static float sinf(float _X)
	{
		return (float)Math.Sin(_X);
	}

	/// <summary>
	/// Same computations as cosf, logf, powf and sinf, under the unsuffixed names.
	/// </summary>
	internal static float cos(float _Xx)
	{
		return (float)Math.Cos(_Xx);
	}

	internal static float log(float _Xx)
	{
		return (float)Math.Log(_Xx);
	}

	internal static float pow(float _Xx, float _Yx)
	{
		return (float)Math.Pow(_Xx, _Yx);
	}

	internal static float sin(float _Xx)
	{
		return (float)Math.Sin(_Xx);
	}

	/// <summary>
	/// Stores the five object pointers as 4-byte ints at offsets 0, 4, 8, 12 and 16 of the unit, in
	/// parameter order. Nothing else in the unit is initialized here.
	/// </summary>
	internal static unsafe void ConstructMMSUnit(eRCM_Kernel.MMSUnit* unit, eRCM_Kernel.classMain* TheClassMainObj, eRCM_Kernel.classZMethods* TheClassZObj, eRCM_Kernel.classKernel* TheClassKernelObj, eRCM_Kernel.classNetRodLoads* TheClassNetRodLoadsObj, eRCM_Kernel.classMethodologies* TheclassMethodologiesObj)
	{
		*(int*)unit = (int)TheClassMainObj;
		*(int*)((byte*)unit + 4) = (int)TheClassZObj;
		*(int*)((byte*)unit + 8) = (int)TheClassKernelObj;
		*(int*)((byte*)unit + 12) = (int)TheClassNetRodLoadsObj;
		*(int*)((byte*)unit + 16) = (int)TheclassMethodologiesObj;
	}

	/// <summary>
	/// Stores half the value at offset 84 (the stroke, per the note below) at 90196. The ratio of
	/// the offset-88 value to that half goes to 90200 and its square to 90204. Per-cylinder areas,
	/// displacements and two per-degree tables follow.
	/// </summary>
	internal static unsafe void SetDWHandCoefficients(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		// Example: a stroke of 6 gives halfValue 3; with 12 at offset 88 the ratio is 4 and its
		// square 16.
		float halfValue = *(float*)(self + 84) * 0.5f;
		*(float*)(self + 90196) = halfValue;
		float ratio = *(float*)(self + 88) / halfValue;
		*(float*)(self + 90200) = ratio;
		*(float*)(self + 90204) = ratio * ratio;
		// The per-cylinder inputs are the outer value at 184 + 4i, the head-end inner at 264 + 4i
		// and the crank-end inner at 224 + 4i. The 40-byte gap between parallel arrays leaves 10
		// cylinder slots.
		byte* cylinder = self + 264;
		for (int index = 0; index < *(int*)(self + 68); index++)
		{
			float outer = *(float*)(cylinder - 80);
			float innerHead = *(float*)cylinder;
			// Area difference is outer squared minus rod squared, for the head end and the crank
			// end. The values are scaled by pi/4, and by stroke/1728 (0.0005787 = 1/1728) to get
			// cubic feet per stroke when the inputs are in inches.
			double outerSquared = Math.Pow(outer, 2d);
			// The head-end area is stored at 90208 + 4i and the crank-end area at 90248 + 4i. The
			// two displacements go to 123416 + 4i and 123456 + 4i.
			double headDifference = outerSquared - Math.Pow(innerHead, 2d);
			*(float*)(cylinder + 89944) = (float)(headDifference * QuarterPi);
			float innerCrank = *(float*)(cylinder - 40);
			double crankDifference = outerSquared - Math.Pow(innerCrank, 2d);
			*(float*)(cylinder + 89984) = (float)(crankDifference * QuarterPi);
			*(float*)(cylinder + 123152) = (float)(headDifference * QuarterPi * *(float*)(self + 84) * 0.0005787037037037037);
			*(float*)(cylinder + 123192) = (float)(crankDifference * QuarterPi * *(float*)(self + 84) * 0.0005787037037037037);
			cylinder += 4;
		}
		// The second pass walks degrees 0 to 359, reading column (120536 + 4d) and angle (90288 +
		// 4d). For each cylinder it writes the raw value to 91728 + 1440i + 4d and the value
		// divided by the stroke to 106128 + 1440i + 4d.
		byte* column = self + 120536;
		uint remaining = 360u;
		do
		{
			byte* angle = column - 30248;
			byte* target = column - 14408;
			for (int index = 0; index < *(int*)(self + 68); index++)
			{
				float half = *(float*)(self + 90196);
				// The angle is doubled before Math.Cos, so it is read as radians. Trace with half
				// 3 and offset-88 value 12, so half/(4 × 12) = 0.0625. Angle 0 and column 1 give
				// 0. Angle π/2 and column 1 give 2 × 0.0625 × 3 = 0.375.
				float value = (float)(((1d - Math.Cos(*(float*)angle * 2f)) * (half / (*(float*)(self + 88) * 4f)) + (1f - *(float*)column)) * half);
				*(float*)(target - 14400) = value;
				*(float*)target = value / *(float*)(self + 84);
				// target moves one 360-float row per cylinder, while angle and column stay on the
				// current degree.
				target += 1440;
			}
			column += 4;
			remaining--;
		}
		while (remaining > 0u);
	}

	/// <summary>
	/// Applies a centred moving average of width 2h + 1 to each cylinder's two source tables, rows
	/// at 384 + 1440i and 14784 + 1440i, wrapping from degree 359 to 0. Results go to 59028 + 1440i
	/// and 73428 + 1440i. The half-width h is stored at 120532.
	/// </summary>
	internal static unsafe void SmoothDWHandQuadCoefficients(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		int* halfWidth = (int*)(self + 120532);
		// A nonzero value at 88260 is used as the half-width as is. Zero means the half-width is
		// derived from the speed at offset 76.
		int configured = *(int*)(self + 88260);
		if (configured == 0)
		{
			int speed = *(int*)(self + 76);
			if (speed < 400)
			{
				*halfWidth = 3;
			}
			else
			{
				// The half-width is speed/120 − 0.5, rounded up. For example, 1200 gives ceil(9.5)
				// = 10 and 400 gives ceil(2.83) = 3. Speeds above 3660 are capped at 30, and
				// speeds under 400 use 3.
				int width = (int)Math.Ceiling(speed * 0.008333333333333333 - 0.5);
				*halfWidth = width;
				if (width > 30)
				{
					*halfWidth = 30;
				}
			}
		}
		else
		{
			*halfWidth = configured;
		}
		// offset counts floats and advances 360 per cylinder, so each read index is the wrapped
		// degree plus 360i.
		int offset = 0;
		byte* row = self + 73428;
		for (int cylinder = 0; cylinder < *(int*)(self + 68); cylinder++)
		{
			byte* target = row - 14400;
			for (int degree = 0; degree <= 359; degree++)
			{
				float sum = 0f;
				int half = *halfWidth;
				int start = degree - half;
				if (start <= degree + half)
				{
					// Starting at start + 360 keeps the modulo non-negative for half-widths up to
					// 360, and count is 2h + 1. Example h = 3, degree 0: positions 357 to 363 read
					// degrees 357, 358, 359, 0, 1, 2 and 3.
					int position = start + 360;
					int count = degree + half - start + 1;
					do
					{
						sum = *(float*)(self + 384 + (position % 360 + offset) * 4) + sum;
						position++;
						count--;
					}
					while ((uint)count > 0u);
				}
				*(float*)target = sum / (half * 2 + 1);
				target += 4;
			}
			// The second pass repeats the average for the table 14400 bytes further on. Its end
			// pointer then becomes the row base for the next cylinder.
			byte* secondTarget = row;
			for (int degree = 0; degree <= 359; degree++)
			{
				float sum = 0f;
				int half = *halfWidth;
				int start = degree - half;
				if (start <= degree + half)
				{
					int position = start + 360;
					int count = degree + half - start + 1;
					do
					{
						sum = *(float*)(self + 14784 + (position % 360 + offset) * 4) + sum;
						position++;
						count--;
					}
					while ((uint)count > 0u);
				}
				*(float*)secondTarget = sum / (half * 2 + 1);
				secondTarget += 4;
			}
			offset += 360;
			row = secondTarget;
		}
	}

	/// <summary>
	/// Copies degree 0 and degree 180 of each smoothed table into per-cylinder scalars. Head degree
	/// 0 goes to 58108 + 4i, head degree 180 to 58188 + 4i, crank degree 180 to 58148 + 4i and
	/// crank degree 0 to 58228 + 4i. It also forms (start + c)/(end + c), with c from offset 92,
	/// storing the head ratio at 87828 + 4i and the crank ratio at 87868 + 4i.
	/// </summary>
	internal static unsafe void SetBallAreaEccentricityRatios(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		byte* target = self + 58108;
		byte* source = self + 59028;
		for (int index = 0; index < *(int*)(self + 68); index++)
		{
			// Example: degree 0 value 1.0, degree 180 value 0.1 and c = 0.1 give 1.1/0.2 = 5.5. A
			// zero denominator yields infinity or NaN, not an exception.
			float headEnd = *(float*)(source + 720);
			*(float*)(target + 80) = headEnd;
			float headStart = *(float*)source;
			*(float*)target = headStart;
			float clearance = *(float*)(self + 92);
			*(float*)(target + 29720) = (headStart + clearance) / (headEnd + clearance);
			// For the crank end the roles swap. Degree 0 of the second table is the end and degree
			// 180 the start, so the ratio is degree 180 over degree 0.
			float crankEnd = *(float*)(source + 14400);
			*(float*)(target + 120) = crankEnd;
			float crankStart = *(float*)(source + 15120);
			*(float*)(target + 40) = crankStart;
			clearance = *(float*)(self + 92);
			*(float*)(target + 29760) = (crankStart + clearance) / (crankEnd + clearance);
			target += 4;
			source += 1440;
		}
	}

	/// <summary>
	/// For each cylinder, scales the temperature at 104 + 4i, made absolute with RankineOffset, by
	/// ratio^((n − 1)/n), with n at 58948 + 4i. The head result is stored at 58428 + 4i and the
	/// crank result at 58468 + 4i.
	/// </summary>
	internal static unsafe void SetBaseBallSubareaRatios(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		byte* cylinder = self + 58948;
		for (int index = 0; index < *(int*)(self + 68); index++)
		{
			float headRatio = *(float*)(cylinder + 28880);
			float exponentBase = *(float*)cylinder;
			// Example: n = 1.25 gives exponent 0.2, and a ratio of 5.5 gives 5.5^0.2 ≈ 1.406. The
			// absolute temperature therefore grows about 41% before the offset is subtracted
			// again. n = 1 makes the exponent 0 and leaves the temperature unchanged.
			float exponent = (exponentBase - 1f) / exponentBase;
			float temperature = *(float*)(cylinder - 58844);
			*(float*)(cylinder - 520) = (float)((float)Math.Pow(headRatio, exponent) * (temperature + RankineOffset) - RankineOffset);
			float crankRatio = *(float*)(cylinder + 28920);
			*(float*)(cylinder - 480) = (float)((float)Math.Pow(crankRatio, exponent) * (temperature + RankineOffset) - RankineOffset);
			cylinder += 4;
		}
	}

	/// <summary>
	/// For each cylinder, finds the degree where a smoothed curve returns to a reference level and
	/// reads the normalized table (106128 + 1440i) there. This yields four values per cylinder,
	/// each clamped to at least 0.001. The head pass stores to 58348 + 4i and 58268 + 4i, the crank
	/// pass to 58388 + 4i and 58308 + 4i.
	/// </summary>
	internal static unsafe void InterpolateEccentricityRatios(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		int offset = 0;
		byte* lowerTarget = self + 58268;
		byte* middle = self + 59748;
		byte* later = self + 59764;
		for (int cylinder = 0; cylinder < *(int*)(self + 68); cylinder++)
		{
			// If head degree 2 is above the degree-180 value, the search steps from degree 3 to
			// the first degree not above it, stopping at 360. Otherwise position stays 2.
			int position = 2;
			float middleValue = *(float*)middle;
			if (*(float*)(later - 728) > middleValue)
			{
				byte* cursor = middle - 712;
				while (position < 360)
				{
					position++;
					cursor += 4;
					if (!(*(float*)cursor > middleValue))
					{
						break;
					}
				}
			}
			// average is the mean of the normalized table at the chosen degree and the degree
			// before it. curveAverage is the same mean taken from the smoothed curve.
			float current = *(float*)(self + 106128 + (position + offset) * 4);
			float average = (*(float*)(self + 106124 + (position + offset) * 4) + current) * 0.5f;
			float curveAverage = (*(float*)(self + 59028 + (position + offset) * 4) + *(float*)(self + 59024 + (position + offset) * 4)) * 0.5f;
			float upperValue;
			byte* upperTarget = lowerTarget + 80;
			// If the curve midpoint has reached the level, the averaged value is used, otherwise
			// the value at the degree; the stored result is one minus it. Example: 0.30 and 0.34
			// with the midpoint at or below the level give 1 − 0.32 = 0.68.
			if (curveAverage <= middleValue)
			{
				upperValue = 1f - average;
				*(float*)upperTarget = upperValue;
			}
			else
			{
				upperValue = 1f - current;
				*(float*)upperTarget = upperValue;
			}
			// The second search starts at degree 184 and moves to the first later degree not below
			// the degree-0 value, capped at 360. The lower result is stored directly, not as one
			// minus it.
			position = 184;
			float startValue = *(float*)(middle - 720);
			if (*(float*)later < startValue)
			{
				byte* cursor = middle + 16;
				while (position < 360)
				{
					position++;
					cursor += 4;
					if (!(*(float*)cursor < startValue))
					{
						break;
					}
				}
			}
			current = *(float*)(self + 106128 + (position + offset) * 4);
			average = (*(float*)(self + 106124 + (position + offset) * 4) + current) * 0.5f;
			curveAverage = (*(float*)(self + 59028 + (position + offset) * 4) + *(float*)(self + 59024 + (position + offset) * 4)) * 0.5f;
			float lowerValue;
			if (curveAverage >= startValue)
			{
				lowerValue = average;
				*(float*)lowerTarget = average;
			}
			else
			{
				lowerValue = current;
				*(float*)lowerTarget = current;
			}
			// Both results are raised to 0.001 when smaller, replacing the stores made above, so
			// later ratios never see zero or negative inputs.
			double limitedUpper = upperValue;
			if (0.001 > limitedUpper)
			{
				limitedUpper = 0.001;
			}
			*(float*)upperTarget = (float)limitedUpper;
			double limitedLower = lowerValue;
			if (0.001 > limitedLower)
			{
				limitedLower = 0.001;
			}
			*(float*)lowerTarget = (float)limitedLower;
			lowerTarget += 4;
			offset += 360;
			later += 1440;
			middle += 1440;
		}
		// The crank pass mirrors the head pass with the references swapped. The upper value comes
		// from a search starting at degree 181 against degree 0 and is stored directly. The lower
		// comes from a search starting at degree 2 against degree 180 and is stored as one minus
		// the value.
		offset = 0;
		byte* target = self + 58308;
		byte* row = self + 73428;
		byte* early = self + 73436;
		for (int cylinder = 0; cylinder < *(int*)(self + 68); cylinder++)
		{
			int position = 181;
			float startValue = *(float*)row;
			if (*(float*)(early + 716) > startValue)
			{
				byte* cursor = row + 724;
				do
				{
					position++;
					cursor += 4;
				}
				while (*(float*)cursor > startValue);
			}
			float current = *(float*)(self + 106128 + (position + offset) * 4);
			float average = (*(float*)(self + 106124 + (position + offset) * 4) + current) * 0.5f;
			float curveAverage = (*(float*)(self + 73428 + (position + offset) * 4) + *(float*)(self + 73424 + (position + offset) * 4)) * 0.5f;
			float upperValue;
			byte* upperTarget = target + 80;
			if (curveAverage <= startValue)
			{
				upperValue = average;
				*(float*)upperTarget = average;
			}
			else
			{
				upperValue = current;
				*(float*)upperTarget = current;
			}
			position = 2;
			float middleValue = *(float*)(row + 720);
			if (*(float*)early < middleValue)
			{
				byte* cursor = row + 8;
				do
				{
					position++;
					cursor += 4;
				}
				while (*(float*)cursor < middleValue);
			}
			current = *(float*)(self + 106128 + (position + offset) * 4);
			average = (*(float*)(self + 106124 + (position + offset) * 4) + current) * 0.5f;
			curveAverage = (*(float*)(self + 73428 + (position + offset) * 4) + *(float*)(self + 73424 + (position + offset) * 4)) * 0.5f;
			float lowerValue;
			if (curveAverage >= middleValue)
			{
				lowerValue = 1f - average;
				*(float*)target = lowerValue;
			}
			else
			{
				lowerValue = 1f - current;
				*(float*)target = lowerValue;
			}
			double limitedUpper = upperValue;
			if (0.001 > limitedUpper)
			{
				limitedUpper = 0.001;
			}
			*(float*)upperTarget = (float)limitedUpper;
			double limitedLower = lowerValue;
			if (0.001 > limitedLower)
			{
				limitedLower = 0.001;
			}
			*(float*)target = (float)limitedLower;
			target += 4;
			offset += 360;
			early += 1440;
			row += 1440;
		}
	}

	/// <summary>
	/// Turns the clamped values from InterpolateEccentricityRatios and the ratios r from
	/// SetBallAreaEccentricityRatios into coefficients using exponent 1/n. Head discharge and
	/// suction go to 58748 + 4i and 58828 + 4i, crank to 58788 + 4i and 58868 + 4i. Each end's mean
	/// goes to 58668 + 4i and 58708 + 4i.
	/// </summary>
	internal static unsafe void SetQuadraticCoefficients(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		byte* cylinder = self + 87828;
		for (int index = 0; index < *(int*)(self + 68); index++)
		{
			float exponentBase = *(float*)(cylinder - 28880);
			float headRatio = *(float*)cylinder;
			float exponent = 1f / exponentBase;
			// Example: r = 4 and n = 1.25 give 4^0.8 ≈ 3.03, so an upper value of 0.9 yields
			// 0.1/2.03 ≈ 0.049. A ratio of 1 zeroes the denominator and gives infinity or NaN, not
			// an exception.
			float headDischarge = (1f - *(float*)(cylinder - 29480)) / ((float)Math.Pow(headRatio, exponent) - 1f);
			*(float*)(cylinder - 29080) = headDischarge;
			float inverseHead = 1f / headRatio;
			// With r = 4 and n = 1.25 the power of 1/r is about 0.330, so a lower value of 0.1
			// gives 0.230/0.670 ≈ 0.343.
			float headSuction = ((float)Math.Pow(inverseHead, exponent) - *(float*)(cylinder - 29560)) / (1f - (float)Math.Pow(inverseHead, exponent));
			*(float*)(cylinder - 29000) = headSuction;
			float crankRatio = *(float*)(cylinder + 40);
			float crankDischarge = (1f - *(float*)(cylinder - 29440)) / ((float)Math.Pow(crankRatio, exponent) - 1f);
			*(float*)(cylinder - 29040) = crankDischarge;
			float inverseCrank = 1f / crankRatio;
			float crankSuction = ((float)Math.Pow(inverseCrank, exponent) - *(float*)(cylinder - 29520)) / (1f - (float)Math.Pow(inverseCrank, exponent));
			*(float*)(cylinder - 28960) = crankSuction;
			*(float*)(cylinder - 29160) = (headSuction + headDischarge) * 0.5f;
			*(float*)(cylinder - 29120) = (crankSuction + crankDischarge) * 0.5f;
			cylinder += 4;
		}
	}

	/// <summary>
	/// Builds two products for each end of each cylinder. The first uses the upper value, the
	/// degree-180 head or degree-0 crank level, and the temperature at 104 + 4i. The second uses
	/// the lower value, the opposite level and the SetBaseBallSubareaRatios temperature.
	/// first/second goes to 58508 + 4i (head) and 58548 + 4i (crank), and the smaller product to
	/// 58588 + 4i and 58628 + 4i.
	/// </summary>
	internal static unsafe void SetEccentricHandCoefficients(eRCM_Kernel.MMSUnit* unit)
	{
		byte* self = (byte*)unit;
		byte* cylinder = self + 264;
		for (int index = 0; index < *(int*)(self + 68); index++)
		{
			float outer = *(float*)(cylinder - 80);
			float outerSquared = outer * outer;
			float inner = *(float*)cylinder;
			float innerSquared = inner * inner;
			float otherTemperature = *(float*)(cylinder + 58164);
			double displacement = (outerSquared - innerSquared) * QuarterPi * *(float*)(self + 84) * 0.0005787037037037037;
			double speed = *(int*)(self + 76);
			float clearanceOffset = *(float*)(self + 92);
			float inverseScale = 1f / *(float*)(self + 96);
			double referenceTemperature = *(float*)(self + 100) + RankineOffset;
			float suctionTemperature = *(float*)(cylinder - 160);
			float factor = *(float*)(self + 88068);
			// Each product is coefficient × displacement × speed × 0.00144 × (level + c)/s ×
			// (T_ref + offset)/(T + offset) × factor / divisor. Here c, s and T_ref come from
			// offsets 92, 96 and 100, and factor from 88068. The head divisors are at 87908 + 4i
			// for this product and 87988 + 4i for the second.
			float first = (float)(*(float*)(cylinder + 58084) * displacement * speed * 0.00144 * ((*(float*)(cylinder + 57924) + clearanceOffset) * inverseScale) * (referenceTemperature / (suctionTemperature + RankineOffset) * factor) / *(float*)(cylinder + 87644));
			float second = (float)(*(float*)(cylinder + 58004) * displacement * speed * 0.00144 * ((*(float*)(cylinder + 57844) + clearanceOffset) * inverseScale) * (referenceTemperature / (otherTemperature + RankineOffset) * factor) / *(float*)(cylinder + 87724));
			*(float*)(cylinder + 58244) = first / second;
			// A tie, or a NaN in either product, makes the comparison false, so second is kept.
			if (first < second)
			{
				*(float*)(cylinder + 58324) = first;
			}
			else
			{
				*(float*)(cylinder + 58324) = second;
			}
			// The crank end repeats the calculation with the crank inner value at 224 + 4i and
			// divisors at 87948 + 4i and 88028 + 4i. It reuses the head end's temperature read.
			float crankInner = *(float*)(cylinder - 40);
			innerSquared = crankInner * crankInner;
			otherTemperature = *(float*)(cylinder + 58204);
			double crankDisplacement = (outerSquared - innerSquared) * QuarterPi * *(float*)(self + 84) * 0.0005787037037037037;
			double crankSpeed = *(int*)(self + 76);
			float crankClearanceOffset = *(float*)(self + 92);
			float crankInverseScale = 1f / *(float*)(self + 96);
			double crankReferenceTemperature = *(float*)(self + 100) + RankineOffset;
			float crankFactor = *(float*)(self + 88068);
			first = (float)(*(float*)(cylinder + 58124) * crankDisplacement * crankSpeed * 0.00144 * ((*(float*)(cylinder + 57964) + crankClearanceOffset) * crankInverseScale) * (crankReferenceTemperature / (suctionTemperature + RankineOffset) * crankFactor) / *(float*)(cylinder + 87684));
			second = (float)(*(float*)(cylinder + 58044) * crankDisplacement * crankSpeed * 0.00144 * ((*(float*)(cylinder + 57884) + crankClearanceOffset) * crankInverseScale) * (crankReferenceTemperature / (otherTemperature + RankineOffset) * crankFactor) / *(float*)(cylinder + 87764));
			*(float*)(cylinder + 58284) = first / second;
			if (first < second)
			{
				*(float*)(cylinder + 58364) = first;
			}
			else
			{
				*(float*)(cylinder + 58364) = second;
			}
			cylinder += 4;
		}
	}

	/// <summary>
	/// Uses double Math.Pow, so PowInt(2f, -1) returns 0.5 and zero to a negative power returns
	/// infinity.
	/// </summary>
	internal static double PowInt(float _Left, int _Right)
	{
		return Math.Pow(_Left, _Right);
	}

	internal static unsafe void* @new(uint __unnamed000, void* _Where, aj.__clr_placement_new_t __unnamed002)
	{
		return _Where;
	}

	/// <summary>
	/// Sets FlashIsLLV on the calculator returned for the wrapper's handle. The bool is marshalled
	/// as one byte.
	/// </summary>
	internal static unsafe void SetFlashIsLLV(eRCM_Kernel.ProSimLibWrapper* wrapper, [MarshalAs(UnmanagedType.U1)] bool Value)
	{
		diq(*(int*)wrapper).FlashIsLLV = Value;
	}

	/// <summary>
	/// Reads the reference in the wrapper's first four bytes and does nothing when it is null.
	/// Otherwise it calls dik on the reference and frees its 4-byte block with delete. The field is
	/// not cleared, so the wrapper must not be used afterwards.
	/// </summary>
	internal static unsafe void DestroyProSimLibWrapper(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		eRCM_Kernel.ProSimLibRef* reference = (eRCM_Kernel.ProSimLibRef*)*(int*)wrapper;
		if (reference != null)
		{
			dik((msclr.uv*)reference);
			delete(reference, 4u);
		}
	}

	/// <summary>
	/// Stores the Fahrenheit input converted to kelvin; for example, 212 gives 180 × 0.5555 +
	/// 273.15 = 373.14.
	/// </summary>
	internal static unsafe void SetTempF(eRCM_Kernel.ProSimLibWrapper* wrapper, double Temp_F)
	{
		diq(*(int*)wrapper).CalculationTemperature = (Temp_F - 32.0) * 0.5555 + 273.15;
	}

	/// <summary>
	/// Converts back using the factor 1.8; a stored 373.15 returns 212.
	/// </summary>
	internal static unsafe double GetTempF(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return (diq(*(int*)wrapper).CalculationTemperature - 273.15) * 1.8 + 32.0;
	}

	/// <summary>
	/// Adds gauge and atmospheric pressure before scaling, so the stored value is absolute. For
	/// example, 0 gauge with 14.696 atmospheric gives 0.101325 and then 1.0.
	/// </summary>
	internal static unsafe void SetPressPSIG(eRCM_Kernel.ProSimLibWrapper* wrapper, double Press_psiG, double ATMPress_psiA)
	{
		diq(*(int*)wrapper).CalculationPressure = (Press_psiG * 0.0068947572931683625 + ATMPress_psiA * 0.0068947572931683625) * 9.869232667160128;
	}

	/// <summary>
	/// Inverse of SetPressPSIG: a stored 1.0 with 14.696 atmospheric gives 0.101325 − 0.101325 = 0
	/// gauge. The same atmospheric value must be passed to both to round-trip.
	/// </summary>
	internal static unsafe double GetPressPSIG(eRCM_Kernel.ProSimLibWrapper* wrapper, double ATMPress_psiA)
	{
		return (diq(*(int*)wrapper).CalculationPressure * 0.101325 - ATMPress_psiA * 0.0068947572931683625) * 145.0377377302092;
	}

	/// <summary>
	/// Converts with ConvertFlow in the FromUnit 0 direction before storing. GetFlowMMSCFD uses the
	/// other direction with the same MW and base conditions.
	/// </summary>
	internal static unsafe void SetFlowMMSCFD(eRCM_Kernel.ProSimLibWrapper* wrapper, double Flow_MMscfd, double MW, double BasePressPSIA, double BaseTempR)
	{
		diq(*(int*)wrapper).CalculationFlowrate = ConvertFlow(wrapper, 0, 1, MW, BasePressPSIA, BaseTempR, Flow_MMscfd);
	}

	internal static unsafe double GetFlowMMSCFD(eRCM_Kernel.ProSimLibWrapper* wrapper, double MW, double BasePressPSIA, double BaseTempR)
	{
		SFAStreamCalculator.SFAStreamCalculator calculator = diq(*(int*)wrapper);
		return ConvertFlow(wrapper, 1, 0, MW, BasePressPSIA, BaseTempR, calculator.CalculationFlowrate);
	}

	internal static unsafe double GetMolecularWeight(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).GlobalMolecularWeight();
	}

	/// <summary>
	/// FromUnit alone picks the direction: 0 applies the SetPressPSIG formula and any other value
	/// the GetPressPSIG formula.
	/// </summary>
	internal static unsafe double ConvertPressure(eRCM_Kernel.ProSimLibWrapper* wrapper, int FromUnit, int ToUnit, double ATMPress_psiA, double Value)
	{
		double atmosphere = ATMPress_psiA * 0.0068947572931683625;
		if (FromUnit == 0)
		{
			return (Value * 0.0068947572931683625 + atmosphere) * 9.869232667160128;
		}
		return (Value * 0.101325 - atmosphere) * 145.0377377302092;
	}

	/// <summary>
	/// FromUnit 0 maps Fahrenheit to kelvin; any other value maps kelvin to Fahrenheit.
	/// </summary>
	internal static unsafe double ConvertTemperature(eRCM_Kernel.ProSimLibWrapper* wrapper, int FromUnit, int ToUnit, double Value)
	{
		if (FromUnit == 0)
		{
			return (Value - 32.0) * 0.5555 + 273.15;
		}
		return (Value - 273.15) * 1.8 + 32.0;
	}

	/// <summary>
	/// FromUnit alone picks the direction. MW multiplies in and divides out in both branches, so
	/// the result depends only on the base pressure and temperature through P/(T × 10.7316).
	/// </summary>
	internal static unsafe double ConvertFlow(eRCM_Kernel.ProSimLibWrapper* wrapper, int FromUnit, int ToUnit, double MW, double BasePressPSIA, double BaseTempR, double Value)
	{
		if (FromUnit == 0)
		{
			// The pairs 0.02831685 × 35.3147 and 60 × 1/60 cancel to 1, leaving Value × 10^6/24 ×
			// P/(T × 10.7316) × 0.4536. Example: base 14.696 psia and 519.67 °R give a factor of
			// about 0.002635, so 1.0 becomes about 49.8.
			return MW * BasePressPSIA / (BaseTempR * 10.7316) * (Value * 0.02831685 * 0.041666666666666664 * 1000000.0 * 60.0 * 35.31466247128476 * 0.016666666666666666) / MW * 0.45359290943563974;
		}
		// Reverse trace: 49.8 × 2.20462 ≈ 109.8, divided by 0.002635 ≈ 41667, times 24 × 10^-6
		// gives back 1.0.
		return MW * Value * 2.20462 * 0.016666666666666666 * 60.0 / (MW * BasePressPSIA / (BaseTempR * 10.7316)) * 0.02831685 * 35.31466247128476 * 24.0 * 0.000001;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool HasWater(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).HasWater();
	}

	/// <summary>
	/// The solver-setting Set and Get pairs pass values to and from NumericalParameters unchanged.
	/// </summary>
	internal static unsafe void SetConvergenceCriterion(eRCM_Kernel.ProSimLibWrapper* wrapper, double NewCriterion)
	{
		diq(*(int*)wrapper).NumericalParameters.ConvergenceCriterion = NewCriterion;
	}

	internal static unsafe double GetConvergenceCriterion(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).NumericalParameters.ConvergenceCriterion;
	}

	internal static unsafe void SetNonEvolutionCriterion(eRCM_Kernel.ProSimLibWrapper* wrapper, double NewCriterion)
	{
		diq(*(int*)wrapper).NumericalParameters.NonEvolutionCriterion = NewCriterion;
	}

	internal static unsafe double GetNonEvolutionCriterion(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).NumericalParameters.NonEvolutionCriterion;
	}

	internal static unsafe void SetIterationMaximumNumber(eRCM_Kernel.ProSimLibWrapper* wrapper, int IterationNum)
	{
		diq(*(int*)wrapper).NumericalParameters.IterationMaximumNumber = IterationNum;
	}

	internal static unsafe int GetIterationMaximumNumber(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).NumericalParameters.IterationMaximumNumber;
	}

	internal static unsafe void SetBranchingCriterion(eRCM_Kernel.ProSimLibWrapper* wrapper, double NewCriterion)
	{
		diq(*(int*)wrapper).NumericalParameters.BranchingCriterion = NewCriterion;
	}

	internal static unsafe double GetBranchingCriterion(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).NumericalParameters.BranchingCriterion;
	}

	/// <summary>
	/// These property getters return the calculator's result directly, with no unit conversion.
	/// </summary>
	internal static unsafe double GetGasMassEntropy(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).GasMassEntropy();
	}

	internal static unsafe double GetGasMassEnthalpy(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).GasMassEnthalpy();
	}

	internal static unsafe double GetGasDensity(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).GasDensity();
	}

	internal static unsafe double GetGasDynamicViscosity(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).GasDynamicViscosity();
	}

	internal static unsafe double GetGasThermalConductivity(eRCM_Kernel.ProSimLibWrapper* wrapper)
	{
		return diq(*(int*)wrapper).GasThermalConductivity();
	}

	/// <summary>
	/// Returns 0 below 32 °F without evaluating the formula. Otherwise it evaluates a base-10
	/// expression in the ratio 373.16/T and scales the result by 0.0145037743897.
	/// </summary>
	internal static unsafe double GetWaterVaporPressure(eRCM_Kernel.ProSimLibWrapper* wrapper, double TempF)
	{
		if (TempF < 32.0)
		{
			return 0.0;
		}
		// temperatureK is TempF in degrees R scaled to kelvin; the 373.16 numerator and the
		// 0.0026798156286847465 factor (1/373.16) assume this result is in kelvin.
		double temperatureK = (RankineOffset + TempF) * KelvinPerFahrenheitDegree;
		// 0.43429448190325176 turns each natural log into log10. At temperatureK 373.16 the ratio
		// is 1 and every correction term vanishes, leaving 1013.246 × 0.0145038 ≈ 14.70.
		double boilingRatio = 373.16 / temperatureK;
		double ratioOffset = boilingRatio - 1.0;
		return Math.Pow(10.0, Math.Log(boilingRatio) * 5.02808 * 0.43429448190325176 - ratioOffset * 7.90298 - (Math.Pow(10.0, (1.0 - temperatureK * 0.0026798156286847465) * 11.344) - 1.0) * 1.3816E-07 + (Math.Pow(10.0, ratioOffset * -3.49149) - 1.0) * 0.0081328 + Math.Log(1013.246) * 0.43429448190325176) * 0.014503774389728311;
	}
}
