/*
 * Zeroes a large rod-load structure at fixed byte offsets and estimates a heat capacity ratio from
 * averaged inlet and outlet conditions. The ZMethods routines use an integer mix index stored in
 * the object to pick per-mix slots. With it they evaluate a compressibility factor, turn density
 * into pressure, bracket the density for a target pressure and copy component and pair data into
 * per-mix tables. The remaining helpers handle three-slot headers (begin, last, end) over 4-byte
 * elements: indexing, moving ownership, resizing and computing growth. Most routines reach fields
 * by raw byte offsets, so they depend on the exact layout of the caller's memory.
 */
using System;
using eRCM_Kernel;

unsafe internal partial class Module1
{
    /// <summary>
    /// Writes zero only at the listed offsets and array ranges; any bytes in between are left as
    /// they were.
    /// </summary>
    internal static void ClearRodLoadTables(classNetRodLoads* a)
    {
        byte* p = (byte*)a;
        *(double*)(p + 17328) = 0.0;
        *(double*)(p + 17336) = 0.0;
        *(double*)(p + 17344) = 0.0;
        *(double*)(p + 17352) = 0.0;
        *(double*)(p + 17360) = 0.0;
        *(double*)(p + 17368) = 0.0;
        *(double*)(p + 20264) = 0.0;
        *(double*)(p + 20272) = 0.0;
        *(double*)(p + 20280) = 0.0;
        *(double*)(p + 20288) = 0.0;
        *(double*)(p + 20296) = 0.0;
        *(double*)(p + 20304) = 0.0;
        *(int*)(p + 20312) = 0;
        *(double*)(p + 20320) = 0.0;
        *(double*)(p + 20328) = 0.0;
        *(sbyte*)(p + 55932) = 0;
        *(int*)(p + 55936) = 0;
        *(int*)(p + 214784) = 0;
        *(int*)(p + 214788) = 0;
        *(int*)(p + 214792) = 0;
        *(int*)(p + 214796) = 0;

        // Advances 22 doubles per step, so over 361 steps it clears 7942 consecutive doubles
        // (63536 bytes) from 214800, ending exactly at the flag byte at 278336.
        double* pairTable = (double*)(p + 214800);
        // Advances 11 doubles per step, clearing 3971 consecutive doubles (31768 bytes) from 23336
        // up to 55104, where the four-element blocks below begin.
        double* stepTable = (double*)(p + 23336);
        // The arrays at 0, 2888, … 14440 are 2888 bytes (361 doubles) apart, so each step clears
        // element step of six back-to-back 361-element arrays.
        for (int step = 0; step < 361; step++)
        {
            byte* column = p + step * 8;
            *(double*)column = 0.0;
            *(double*)(column + 2888) = 0.0;
            *(double*)(column + 5776) = 0.0;
            *(double*)(column + 8664) = 0.0;
            *(double*)(column + 11552) = 0.0;
            *(double*)(column + 14440) = 0.0;
            *(double*)(column + 17376) = 0.0;
            *(double*)(column + 20448) = 0.0;
            // Each of the five tables holds 11 rows of 361 doubles: rows are 2888 bytes apart, and
            // tables are 31768 = 11 × 2888 bytes apart.
            for (int row = 0; row < 11; row++)
            {
                byte* cell = column + row * 2888;
                *(double*)(cell + 55944) = 0.0;
                *(double*)(cell + 87712) = 0.0;
                *(double*)(cell + 119480) = 0.0;
                *(double*)(cell + 151248) = 0.0;
                *(double*)(cell + 183016) = 0.0;
            }
            for (int i = 0; i < 22; i++)
                *pairTable++ = 0.0;
            for (int i = 0; i < 11; i++)
                *stepTable++ = 0.0;
        }

        // Two 7-element double arrays; 20392 − 20336 = 56 bytes, so they are adjacent.
        for (int i = 0; i < 7; i++)
        {
            *(double*)(p + 20336 + i * 8) = 0.0;
            *(double*)(p + 20392 + i * 8) = 0.0;
        }
        // Most targets here are 4-element double arrays 32 bytes apart. The r offsets use a
        // 24-byte stride, so 55328 starts 4 groups of 3 doubles that end at 55424.
        for (int i = 0; i < 4; i++)
        {
            byte* q = p + i * 8;
            byte* r = p + i * 24;
            *(double*)(q + 55104) = 0.0;
            *(double*)(q + 55136) = 0.0;
            *(double*)(q + 55168) = 0.0;
            *(double*)(q + 55200) = 0.0;
            *(double*)(q + 55232) = 0.0;
            *(double*)(q + 55264) = 0.0;
            *(double*)(q + 55296) = 0.0;
            *(double*)(r + 55328) = 0.0;
            *(double*)(r + 55336) = 0.0;
            *(double*)(r + 55344) = 0.0;
            *(double*)(q + 55424) = 0.0;
            *(double*)(q + 55456) = 0.0;
            *(double*)(q + 55488) = 0.0;
            *(double*)(q + 55520) = 0.0;
            *(double*)(q + 55552) = 0.0;
            *(double*)(q + 55584) = 0.0;
            *(double*)(q + 55616) = 0.0;
            *(double*)(q + 55648) = 0.0;
            *(double*)(q + 55856) = 0.0;
            *(double*)(q + 55888) = 0.0;
            *(double*)(q + 55744) = 0.0;
            *(double*)(q + 55776) = 0.0;
            *(int*)(p + 55808 + i * 4) = 0;
        }
        for (int i = 0; i < 4; i++)
        {
            *(double*)(p + 55680 + i * 8) = 0.0;
            *(double*)(p + 55712 + i * 8) = 0.0;
        }
        *(sbyte*)(p + 278336) = 0;
    }

    /// <summary>
    /// Allocates nothing: it returns the address it was given, and the other arguments play no
    /// part.
    /// </summary>
    internal static void* @new(uint __unnamed000, void* _Where, w.__clr_placement_new_t __unnamed002)
    {
        return _Where;
    }

    /// <summary>
    /// Averages the inlet and outlet values, picks a temperature band (below 420, 420 to 440, 440
    /// and up), then a pressure band. Example: temps 400 and 460 average 430, pressures 50 and 70
    /// average 60, giving 1.13.
    /// </summary>
    internal static double HeatCapacityRatio(classOEMSpecific* a, double InletPress, double OutletPress, double InletTemp, double OutletTemp)
    {
        double result;
        double AvgTemp = 0.5 * (InletTemp + OutletTemp);
        double AvgPress = 0.5 * (InletPress + OutletPress);
        if (AvgTemp >= 420.0)
        {
            if (AvgTemp >= 440.0)
            {
                if (AvgPress >= 15.0)
                {
                    if (AvgPress >= 1000.0)
                        result = 1.12;
                    else if (AvgPress >= 800.0)
                        result = 1.12;
                    else if (AvgPress >= 500.0)
                        result = 1.12;
                    else if (AvgPress >= 300.0)
                        result = 1.12;
                    else if (AvgPress >= 200.0)
                        result = 1.12;
                    else if (AvgPress >= 100.0)
                        result = 1.12;
                    else if (AvgPress >= 30.0)
                        result = 1.12;
                    else
                        result = 1.124;
                }
                else
                {
                    // Multiplies by 5/9; e.g. an average of 450 gives 250.
                    double scaledTemp = AvgTemp * 5.0 * 0.1111111111111111;
                    // Cubic in scaledTemp evaluated in Horner form; the ratio below uses it in
                    // both numerator and denominator.
                    double poly = ((scaledTemp * 7.678E-9 - 3.789E-5) * scaledTemp + 0.07314998) * scaledTemp - 1.009;
                    result = poly / (poly - 1.98586118);
                }
            }
            else if (AvgPress >= 15.0)
            {
                if (AvgPress >= 1000.0)
                    result = 1.1488;
                else if (AvgPress >= 800.0)
                    result = 1.1488;
                else if (AvgPress >= 500.0)
                    result = 1.1488;
                else if (AvgPress >= 300.0)
                    result = 1.1488;
                else if (AvgPress >= 200.0)
                    result = 1.1488;
                else if (AvgPress >= 100.0)
                    result = 1.1488;
                else if (AvgPress >= 30.0)
                    result = 1.13;
                else
                    result = 1.102;
            }
            else
            {
                // Average pressure below 15 in this temperature band yields 0.0; only the top band
                // uses the formula at low pressure.
                result = 0.0;
            }
        }
        else if (AvgPress >= 15.0)
        {
            if (AvgPress >= 1000.0)
                result = 1.151;
            else if (AvgPress >= 800.0)
                result = 1.151;
            else if (AvgPress >= 500.0)
                result = 1.151;
            else if (AvgPress >= 300.0)
                result = 1.151;
            else if (AvgPress >= 200.0)
                result = 1.151;
            else if (AvgPress >= 100.0)
                result = 1.151;
            else if (AvgPress >= 30.0)
                result = 1.151;
            else
                result = 1.1634;
        }
        else
        {
            result = 0.0;
        }
        return result;
    }

    /// <summary>
    /// Uses the same thresholds as HeatCapacityRatio, and A1 is returned for 15 up to 30. Example:
    /// 250 falls in the 200 band and returns A4; anything below 15 returns 0.0.
    /// </summary>
    internal static double ValueForPressureBand(classOEMSpecific* a, double AvgPressure, double A1, double a2, double a3, double A4, double A5,
        double A6, double A7, double A8)
    {
        if (AvgPressure >= 1000.0)
            return A8;
        if (AvgPressure >= 800.0)
            return A7;
        if (AvgPressure >= 500.0)
            return A6;
        if (AvgPressure >= 300.0)
            return A5;
        if (AvgPressure >= 200.0)
            return A4;
        if (AvgPressure >= 100.0)
            return a3;
        if (AvgPressure >= 30.0)
            return a2;
        if (AvgPressure >= 15.0)
            return A1;
        return 0.0;
    }

    /// <summary>
    /// The constant equals the formula at CylDiam = 10 (1 / 1.0375), so the result is flat below 10
    /// and continuous there. Example: 15 gives 1 / 1.025 ≈ 0.97561.
    /// </summary>
    internal static double ClearanceFactor(classOEMSpecific* a, double CylDiam)
    {
        if (CylDiam < 10.0)
            return 0.96385542;
        return 1.0 / (0.375 / CylDiam + 1.0);
    }

    internal static void ConstructOEMSpecific(classOEMSpecific* a, classMain* TheClassMainObj)
    {
        *(int*)a = (int)TheClassMainObj;
    }

    internal static void* @new(uint __unnamed000, void* _Where, q.__clr_placement_new_t __unnamed002)
    {
        return _Where;
    }

    /// <summary>
    /// The main object goes in the first 4-byte slot and the kernel object in the second.
    /// </summary>
    internal static void ConstructStonerExports(classStonerExports* a, classMain* TheClassMainObj, classKernel* TheClassKernelObj)
    {
        *(int*)a = (int)TheClassMainObj;
        *((int*)a + 1) = (int)TheClassKernelObj;
    }

    internal static void* @new(uint __unnamed000, void* _Where, o.__clr_placement_new_t __unnamed002)
    {
        return _Where;
    }

    /// <summary>
    /// One Halley step toward the cube root of R: a(a³ + 2R)/(2a³ + R). The cube root is a fixed
    /// point: a = 2, R = 8 returns 2. From a = 1, R = 8 it returns 17/10 = 1.7.
    /// </summary>
    internal static float CubeRootStep(float a, float R)
    {
        float cube = a * a * a;
        return (cube + R + R) * a / (cube * 2.0f + R);
    }

    /// <summary>
    /// Pressure = per-mix constant at 25888 (set by LoadMixComponents) × Z × d × t, the same
    /// product BracketDensity computes inline.
    /// </summary>
    internal static double PressureFromDensity(classZMethods* a, double d, double t)
    {
        double z = CompressibilityFactor(a, d, t) * d;
        // The per-mix arrays from 25832 upward are 56 bytes apart, one 8-byte slot per mix for up
        // to seven mixes.
        int mix = *(int*)((byte*)a + 21456);
        return *(double*)((byte*)a + 25888 + mix * 8) * z * t;
    }

    /// <summary>
    /// Compressibility factor Z at reduced density d and temperature t for the selected mix. It
    /// always writes t into the per-mix cached temperature slot, but calls ComputeMixTerms only
    /// when t differs from that cached value, so temperature-dependent terms are reused across
    /// density iterations.
    /// </summary>
    internal static double CompressibilityFactor(classZMethods* a, double d, double t)
    {
        int i = *(int*)((byte*)a + 21456);
        if (t != *(double*)((byte*)a + 25832 + i * 8))
            ComputeMixTerms(a, t, i);
        *(double*)((byte*)a + 25832 + *(int*)((byte*)a + 21456) * 8) = t;
        int mix = *(int*)((byte*)a + 21456);

        // Scales density by the per-mix factor at 26280; BracketDensity uses the reciprocal of
        // that factor as its density ceiling, where x reaches 1.
        double x = *(double*)((byte*)a + 26280 + mix * 8) * d;
        double x2 = x * x;
        double x3 = x2 * x;
        double x4 = x3 * x;
        double x5 = x4 * x;
        double x6 = x5 * x;
        double x7 = x6 * x;
        double x8 = x7 * x;
        double ex1 = Math.Exp(-x);
        double ex2 = Math.Exp(-x2);
        double ex3 = Math.Exp(-x3);
        double ex4 = Math.Exp(-x4);
        // Each mix owns a 472-byte block (59 doubles); the sum below reads cf[0] to cf[45].
        double* cf = (double*)((byte*)a + mix * 472 + 21568);
        double virialB = *(double*)((byte*)a + 26224 + mix * 8);
        double twoX2 = x2 * 2.0;
        double threeX3 = x3 * 3.0;
        double fourX4 = x4 * 4.0;
        double twoMinusFourX4 = 2.0 - fourX4;

        // Starts from 1 + virialB·d and adds terms shaped like x^k (k − n·x^n) e^(−x^n). At d = 0,
        // x is 0, every added term vanishes and Z is exactly 1.
        return (cf[2] + cf[1] + cf[3]) * x * (ex2 - 1.0 - twoX2 * ex2)
            + ((ex3 - 1.0 - threeX3 * ex3) * (cf[0] * x) + (virialB * d + 1.0))
            + (cf[5] + cf[4]) * x * (ex4 - 1.0 - fourX4 * ex4)
            + (cf[7] + cf[6]) * x2 * 2.0
            + (cf[9] + cf[8] + cf[10]) * x2 * (2.0 - twoX2) * ex2
            + (cf[12] + cf[11] + cf[13]) * x2 * twoMinusFourX4 * ex4
            + cf[14] * x2 * twoMinusFourX4 * ex4
            + cf[15] * x3 * 3.0
            + (cf[17] + cf[16]) * x3 * (3.0 - x) * ex1
            + (cf[18] + cf[19]) * x3 * (3.0 - twoX2) * ex2
            + (cf[21] + cf[20]) * x3 * (3.0 - threeX3) * ex3
            + (cf[23] + cf[22] + cf[24]) * x3 * (3.0 - fourX4) * ex4
            + (cf[26] + cf[25]) * x4 * 4.0
            + (cf[28] + cf[27] + cf[29]) * x4 * (4.0 - twoX2) * ex2
            + (cf[31] + cf[30]) * x4 * (4.0 - fourX4) * ex4
            + cf[32] * x5 * 5.0
            + (cf[34] + cf[33]) * x5 * (5.0 - twoX2) * ex2
            + (cf[36] + cf[35]) * x5 * (5.0 - fourX4) * ex4
            + cf[37] * x6 * 6.0
            + cf[38] * x6 * (6.0 - twoX2) * ex2
            + cf[39] * x7 * 7.0
            + cf[40] * x7 * (7.0 - twoX2) * ex2
            + cf[41] * x8 * (8.0 - x) * ex1
            + (cf[43] + cf[42]) * x8 * (8.0 - twoX2) * ex2
            + (cf[45] + cf[44]) * (x8 * x) * (9.0 - twoX2) * ex2;
    }

    /// <summary>
    /// Writes to *BMix the sum of 18 coefficients, each times a power of t. t must be positive:
    /// zero or negative t produces infinities or NaN.
    /// </summary>
    internal static void SecondVirialCoefficient(classZMethods* a, double t, double* BMix)
    {
        double sqrtT = Math.Sqrt(t);
        double t2 = t * t;
        double t3 = t2 * t;
        // t35 = t^3.5, t45 = t^4.5, t75 = t^7.5 and t95 = t^9.5. t12 = t^(9.5+0.5+2) = t^12, and
        // the last divisor is t^11.
        double t35 = t3 * sqrtT;
        double t45 = t35 * t;
        double t6 = t3 * t3;
        double t75 = t6 * t * sqrtT;
        double t95 = t75 * t2;
        double t12 = t95 * sqrtT * t2;
        int mix = *(int*)((byte*)a + 21456);
        // Per-mix blocks are 152 bytes (19 doubles), of which cf[0] to cf[17] are used.
        double* cf = (double*)((byte*)a + mix * 152 + 24776);
        double invSqrtT = 1.0 / sqrtT;
        double invT2 = 1.0 / t2;

        *BMix = cf[0] + cf[1] * invSqrtT + cf[2] / t + cf[3] / t35 + cf[4] * sqrtT + cf[5] / t45 + cf[6] * invSqrtT
            + cf[7] / t75 + cf[8] / t95 + cf[9] / t6 + cf[10] / t12 + cf[11] / (t12 * sqrtT) + cf[12] * t6
            + cf[13] * invT2 + cf[14] / t3 + cf[15] * invT2 + cf[16] * invT2 + cf[17] / (t45 * t45 * t2);
    }

    /// <summary>
    /// Steps density upward from a guess until the computed pressure exceeds P. On success it
    /// returns the bracket in RhoL, RhoH and their pressures, leaving Code 0 or 2. Code 1 means
    /// pressure stopped rising (Rho holds the last good density). Code 3 means 200 passes ran out.
    /// </summary>
    internal static void BracketDensity(classZMethods* a, int* Code, double t, double P, double* Rho, double* RhoL, double* RhoH, double* PRhoL,
        double* PRhoH, int* LiquidFormFlag)
    {
        *Code = 0;
        double rhoLow = 0.0;
        double pressLow = 0.0;
        int mix = *(int*)((byte*)a + 21456);
        // Density ceiling; it is raised twentyfold when t exceeds 1.2593 times the per-mix value
        // at 26392.
        double rhoMax = 1.0 / *(double*)((byte*)a + 26280 + mix * 8);
        if (t > *(double*)((byte*)a + 26392 + mix * 8) * 1.2593)
            rhoMax *= 20.0;
        // Divides by P, so P must be nonzero.
        double idealVolume = *(double*)((byte*)a + 25888 + mix * 8) * t / P;
        double virialB = *(double*)((byte*)a + 26224 + mix * 8);
        double rho;
        // Example: idealVolume 10 and virialB −1 give |B| = 1 < 1.67, so the guess is 0.95 / 9 ≈
        // 0.1056; a larger |B| falls back to 1.15 / 10 = 0.115.
        if (Math.Abs(virialB) < idealVolume * 0.167)
            rho = 0.95 / (virialB + idealVolume);
        else
            rho = 1.15 / idealVolume;
        // While Code is 0 the step doubles before each advance. From a guess of 0.1: step 0.005 →
        // 0.01, giving rho 0.11, then 0.13, 0.17, so densities grow geometrically.
        double step = rho * 0.05;
        double iteration = 1.0;
        do
        {
            // Runs once: Code 2 marks the switch, density restarts just above rhoLow with a fixed
            // step, and the step stops doubling from here on.
            if (*Code != 2 && rho > rhoMax)
            {
                *Code = 2;
                step = P / (*(double*)((byte*)a + 25888 + *(int*)((byte*)a + 21456) * 8) * t * 20.0) + (rhoMax - rhoLow) * 0.01;
                rho = step + rhoLow;
            }
            else
            {
                double z = CompressibilityFactor(a, rho, t) * rho;
                double pressure = *(double*)((byte*)a + 25888 + *(int*)((byte*)a + 21456) * 8) * z * t;
                if (pressure > P)
                {
                    *RhoL = rhoLow;
                    *PRhoL = pressLow;
                    *RhoH = rho;
                    *PRhoH = pressure;
                    *LiquidFormFlag = 0;
                    return;
                }
                // Also true for NaN pressure. Since pressLow starts at 0, the first trial must
                // give positive pressure. LiquidFormFlag becomes −1 only if the caller passed it
                // nonzero.
                if (!(pressure > pressLow))
                {
                    *Code = 1;
                    *Rho = rhoLow;
                    if (*LiquidFormFlag != 0)
                        *LiquidFormFlag = -1;
                    return;
                }
                if (*Code == 0)
                    step *= 2.0;
                rhoLow = rho;
                pressLow = pressure;
                rho = step + rho;
            }
            // A double counter allowing 200 passes; on exit Rho gets the last trial density, with
            // no bracket.
            iteration += 1.0;
        } while (!(iteration > 200.0));
        *Code = 3;
        *Rho = rho;
    }

    /// <summary>
    /// Resets the current mix's scalars to fixed defaults, then copies data for components CID[1]
    /// to CID[NCC] (CID[0] is never read). Each component fills one slot in per-mix arrays of 22
    /// slots, and each pair fills one cell of per-mix 22×22 matrices. With NCC below 1 only the
    /// defaults are written.
    /// </summary>
    internal static void LoadMixComponents(classZMethods* a, int NCC, int* CID)
    {
        byte* p = (byte*)a;
        int mix = *(int*)(p + 21456);

        *(double*)(p + 25832 + mix * 8) = 0.0;
        *(double*)(p + 25888 + mix * 8) = 0.00831451;
        *(double*)(p + 25944 + mix * 8) = 0.0;
        *(double*)(p + 26000 + mix * 8) = 10000.0;
        *(double*)(p + 26056 + mix * 8) = 5.0E-10;
        *(double*)(p + 26112 + mix * 8) = 275.0;
        *(double*)(p + 26168 + mix * 8) = 12.0;
        *(double*)(p + 26336 + mix * 8) = 0.0;
        int i = 1;
        if (1 <= NCC)
        {
            do
            {
                int component = CID[i];
                // Destination arrays are 1232 bytes (7 mixes × 22 doubles) apart. Source arrays
                // are indexed directly by component id.
                byte* dst = p + (mix * 22 + i) * 8;
                byte* src = p + component * 8;
                *(double*)(dst + 26728) = *(double*)(src + 5616);
                *(double*)(dst + 27960) = *(double*)(src + 5088);
                *(double*)(dst + 29192) = *(double*)(src + 5264);
                *(double*)(dst + 30424) = *(double*)(src + 5440);
                *(double*)(dst + 31656) = *(double*)(src + 4736);
                // Only component id 8 receives the value at 4976; every other id gets 0.
                if (component == 8)
                {
                    *(double*)(dst + 32888) = *(double*)(p + 4976);
                }
                else
                {
                    *(double*)(dst + 32888) = 0.0;
                }
                *(double*)(dst + 34120) = *(double*)(src + 5792);
                *(double*)(dst + 35352) = *(double*)(src + 4560);
                ++i;
            } while (i <= NCC);
        }
        int m = 1;
        if (1 <= NCC)
        {
            do
            {
                // Source cell is row CID[m], column CID[j] of 22×22 matrices. Destination matrices
                // are 27104 bytes (7 × 484 doubles) apart.
                int rowBase = CID[m] * 22;
                int j = 1;
                do
                {
                    int pair = CID[j] + rowBase;
                    byte* dst = p + ((mix * 22 + m) * 22 + j) * 8;
                    byte* src = p + pair * 8;
                    *(double*)(dst + 36584) = *(double*)(src + 13712);
                    *(double*)(dst + 63688) = *(double*)(src + 9840);
                    *(double*)(dst + 117896) = *(double*)(src + 17584);
                    *(double*)(dst + 90792) = *(double*)(src + 5968);
                    ++j;
                } while (j <= NCC);
                ++m;
            } while (m <= NCC);
        }
    }

    /// <summary>
    /// Clamps *n into 0 to 20 and writes the clamped value back (25 becomes 20). It then reads
    /// element n+1 of the array at 5616 that LoadMixComponents copies from.
    /// </summary>
    internal static double ComponentMolarMass(classZMethods* a, int* n)
    {
        if (*n < 0)
        {
            *n = 0;
        }
        else if (*n > 20)
        {
            *n = 20;
        }
        LoadComponentTables(a);
        return *(double*)((byte*)a + 5624 + *n * 8);
    }

    /// <summary>
    /// With m1 + m2 = 1 and m3 + m4 = 1 this is bilinear interpolation. Example: Q 1, 3, 5, 7 with
    /// all weights 0.5 gives 1 + 3 = 4.
    /// </summary>
    internal static float BilinearInterpolate(classZMethods* a, float Q11, float Q21, float Q12, float Q22, float m1, float m2, float m3, float m4)
    {
        return (Q11 * m1 + Q21 * m2) * m3 + (Q12 * m1 + Q22 * m2) * m4;
    }

    /// <summary>
    /// Moves eight 12-byte headers at offsets 0 to 84 through ckc, leaving the source headers
    /// zeroed, then copies the two floats at 96 and 100.
    /// </summary>
    internal static classZMethods.ProSimPreCalcDataType2* cji(classZMethods.ProSimPreCalcDataType2* a,
        classZMethods.ProSimPreCalcDataType2* A_0)
    {
        ckc((std.ip*)a, (std.ip*)A_0);
        ckc((std.ip*)((byte*)a + 12), (std.ip*)((byte*)A_0 + 12));
        ckc((std.ip*)((byte*)a + 24), (std.ip*)((byte*)A_0 + 24));
        ckc((std.ip*)((byte*)a + 36), (std.ip*)((byte*)A_0 + 36));
        ckc((std.ip*)((byte*)a + 48), (std.ip*)((byte*)A_0 + 48));
        ckc((std.ip*)((byte*)a + 60), (std.ip*)((byte*)A_0 + 60));
        ckc((std.ip*)((byte*)a + 72), (std.ip*)((byte*)A_0 + 72));
        ckc((std.ip*)((byte*)a + 84), (std.ip*)((byte*)A_0 + 84));
        *(float*)((byte*)a + 96) = *(float*)((byte*)A_0 + 96);
        *(float*)((byte*)a + 100) = *(float*)((byte*)A_0 + 100);
        return a;
    }

    /// <summary>
    /// Stores the two pointers at offsets 2448 and 2452.
    /// </summary>
    internal static void ConstructZMethods(classZMethods* a, classMain* TheClassMainObj, classGenericFunctions* TheClassGenericFunctions)
    {
        *(int*)((byte*)a + 2448) = (int)TheClassMainObj;
        *(int*)((byte*)a + 2452) = (int)TheClassGenericFunctions;
    }

    /// <summary>
    /// Widens the float to double and returns fmin of the pair.
    /// </summary>
    internal static double cjr(float _Left, double _Right)
    {
        return fmin(_Left, _Right);
    }

    /// <summary>
    /// These indexers add pos times the element size (12 bytes here) to the begin pointer in the
    /// first slot. pos is not checked against size, so the caller must keep it in range.
    /// </summary>
    internal static classZMethods.ProSimPreCalcAllDataType* cjs(std.nj* a, uint _Pos)
    {
        return (classZMethods.ProSimPreCalcAllDataType*)(*(int*)a + 12 * (int)_Pos);
    }

    internal static std.oo* cjt(std.oj* a, uint _Pos)
    {
        return (std.oo*)(*(int*)a + 12 * (int)_Pos);
    }

    internal static std.ou* cju(std.oo* a, uint _Pos)
    {
        return (std.ou*)(*(int*)a + 12 * (int)_Pos);
    }

    internal static std.oy* cjv(std.ou* a, uint _Pos)
    {
        return (std.oy*)(*(int*)a + 12 * (int)_Pos);
    }

    internal static std.pc* cjw(std.oy* a, uint _Pos)
    {
        return (std.pc*)(*(int*)a + 12 * (int)_Pos);
    }

    internal static std.pg* cjx(std.pc* a, uint _Pos)
    {
        return (std.pg*)(*(int*)a + 12 * (int)_Pos);
    }

    /// <summary>
    /// Same pattern with 4-byte elements; cka below uses 2-byte elements.
    /// </summary>
    internal static classZMethods.ProSimPreCalcDataType* cjy(std.pg* a, uint _Pos)
    {
        return (classZMethods.ProSimPreCalcDataType*)(4 * (int)_Pos + *(int*)a);
    }

    internal static int* cjz(std.nk* a, uint _Pos)
    {
        return (int*)(4 * (int)_Pos + *(int*)a);
    }

    internal static short* cka(std.nl* a, uint _Pos)
    {
        return (short*)(2 * (int)_Pos + *(int*)a);
    }

    /// <summary>
    /// Counts are byte differences shifted right by 2. Example with capacity 8 and size 5: new size
    /// 3 sets last to begin+12; 7 keeps all 5 and ckd adds 2; 10 exceeds capacity, so ckj runs
    /// first and ckd fills all 10 from begin.
    /// </summary>
    internal static void ckb(std.ip* a, uint _Newsize, float* _Val)
    {
        uint size;
        int newLast;

        int begin = *(int*)a;
        int capacity = *((int*)a + 2) - begin >> 2;
        if (_Newsize <= (uint)capacity)
        {
            int last = *((int*)a + 1);
            size = (uint)(last - begin) >> 2;
            if (_Newsize <= size)
            {
                newLast = (int)(_Newsize * 4 + begin);
                cke(begin, newLast, _Val);
                *((int*)a + 1) = newLast;
            }
            else
            {
                cke(begin, last, _Val);
                *((int*)a + 1) = ckd(*((int*)a + 1), _Newsize - size, _Val, (std.iw*)a);
            }
        }
        else
        {
            ckj(a, _Newsize);
            *((int*)a + 1) = ckd(*(int*)a, _Newsize, _Val, (std.iw*)a);
        }
    }

    /// <summary>
    /// A move: if the headers differ, btu is called on the target, the three slots are taken over
    /// and the source becomes empty. Moving a header onto itself changes nothing.
    /// </summary>
    internal static std.ip* ckc(std.ip* a, std.ip* _Right)
    {
        if (a != _Right)
        {
            btu(a);
            *(int*)a = *(int*)_Right;
            *((int*)a + 1) = *((int*)_Right + 1);
            *((int*)a + 2) = *((int*)_Right + 2);
            *(int*)_Right = 0;
            *((int*)_Right + 1) = 0;
            *((int*)_Right + 2) = 0;
        }
        return a;
    }

    /// <summary>
    /// All-zero begin, last and end form an empty header; ckh and ceg below do the same.
    /// </summary>
    internal static std.ip* ccq(std.ip* a)
    {
        *(int*)a = 0;
        *((int*)a + 1) = 0;
        *((int*)a + 2) = 0;
        return a;
    }

    internal static std.ip* ckf(std.ip* _Val)
    {
        return _Val;
    }

    internal static void ckg(std.iw* _Left, std.iw* _Right)
    {
    }

    internal static std.je* ckh(std.je* a, std._Zero_then_variadic_args_t A_0)
    {
        *(int*)a = 0;
        *((int*)a + 1) = 0;
        *((int*)a + 2) = 0;
        return a;
    }

    /// <summary>
    /// Copies the three slots and zeroes the source, but unlike ckc never calls btu on the target
    /// first.
    /// </summary>
    internal static void cki(std.ml* a, std.ml* _Right)
    {
        *(int*)a = *(int*)_Right;
        *((int*)a + 1) = *((int*)_Right + 1);
        *((int*)a + 2) = *((int*)_Right + 2);
        *(int*)_Right = 0;
        *((int*)_Right + 1) = 0;
        *((int*)_Right + 2) = 0;
    }

    internal static void ckn(float** _First, float** _Last)
    {
    }

    internal static std.ml* ceg(std.ml* a)
    {
        *(int*)a = 0;
        *((int*)a + 1) = 0;
        *((int*)a + 2) = 0;
        return a;
    }

    /// <summary>
    /// Returns an empty header with room for _Newcapacity elements: begin and last both point at
    /// the buffer, and end sits _Newcapacity × 4 bytes past it.
    /// </summary>
    internal static void ckp(std.ip* a, uint _Newcapacity)
    {
        float* buffer = bxj((std.iw*)a, _Newcapacity);
        *(int*)a = (int)buffer;
        *((int*)a + 1) = (int)buffer;
        *((int*)a + 2) = (int)((byte*)buffer + _Newcapacity * 4);
    }

    /// <summary>
    /// Grows by half the current capacity, or to _Newsize if that is larger, capped at the maximum.
    /// Example: capacity 10 with request 12 gives 15; request 20 gives 20; within 5 of the cap it
    /// returns the cap.
    /// </summary>
    internal static uint ckq(std.ip* a, uint _Newsize)
    {
        uint capacity = (uint)(*((int*)a + 2) - *(int*)a) >> 2;
        uint maxSize = ckr(a);
        uint half = capacity >> 1;
        if (capacity > maxSize - half)
        {
            return maxSize;
        }
        uint grown = half + capacity;
        if (grown >= _Newsize)
        {
            _Newsize = grown;
        }
        return _Newsize;
    }

    internal static uint ckr(std.ip* a)
    {
        // 2^30 − 1 elements, so element count × 4 still fits in 32 bits.
        return 0x3FFFFFFF;
    }

    internal static std.iw* cdu(std.iw* a)
    {
        return a;
    }
}
