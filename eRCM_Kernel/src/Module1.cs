/*
 * Binds managed code to native entry points and holds static state for Module1. The entry points
 * are Windows kernel calls for pointer encoding, resources, temp paths and file search; Visual C++
 * runtime functions, many under short names that take typed object pointers; C stream, memory and
 * math routines; and several extern members that name no library. None of the externs wraps or
 * checks results. Each caller passes raw pointers, keeps managed buffers pinned itself, and reads
 * failure from return values or, where SetLastError is set, from Marshal.GetLastWin32Error. Two
 * managed loops search UTF-16 buffers and return uint.MaxValue when nothing matches. The static
 * fields keep fixed addresses that native code can hold.
 */
using System.Runtime.CompilerServices;
using System.Runtime.ConstrainedExecution;
using System.Runtime.InteropServices;
using System.Security;

internal partial class Module1
{
	/// <summary>
	/// Reverses EncodePointer within the same process. A value stored in encoded form must pass
	/// through here before it is dereferenced or called, because the encoded form is not a usable
	/// address. The reliability contract declares that the call cannot fail or corrupt state, which
	/// lets it run inside a constrained execution region.
	/// </summary>
	[DllImport("KERNEL32.dll", EntryPoint = "DecodePointer", CallingConvention = CallingConvention.Winapi)]
	[ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
	[SuppressUnmanagedCodeSecurity]
	[SecurityCritical]
	public unsafe static extern void* DecodePointer(void* _Ptr);

	/// <summary>
	/// Scrambles p0 with a per-process secret so a stored pointer is not kept in plain form. Only
	/// DecodePointer in the same process turns it back. An encoded value written to disk or sent to
	/// another process cannot be decoded there.
	/// </summary>
	[DllImport("KERNEL32.dll", EntryPoint = "EncodePointer", CallingConvention = CallingConvention.Winapi)]
	[ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
	[SuppressUnmanagedCodeSecurity]
	[SecurityCritical]
	public unsafe static extern void* EncodePointer(void* _Ptr);

	/// <summary>
	/// ThisCall makes p0 the native object that the function works on; on 32-bit x86 it travels in
	/// ECX. Every ThisCall entry below follows this rule, so the object pointer always comes first.
	/// SetLastError makes the marshaler save the thread's last Win32 error after the call, where
	/// Marshal.GetLastWin32Error can read it. p1 points at _Cvtvec storage that the caller supplies
	/// and keeps alive during the call.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe _Cvtvec* dlq(std._Locinfo* p0, _Cvtvec* p1);

	/// <summary>
	/// dlr and dls have the same shape: each takes only the std._Locinfo object and returns a
	/// ushort pointer. Because the result is typed ushort* and not char*, reading it as text needs
	/// a cast for each unit.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort* dlr(std._Locinfo* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort* dls(std._Locinfo* p0);

	/// <summary>
	/// U1 marshals the result as one byte, which matches a C++ bool. With the default four-byte
	/// Win32 BOOL, the marshaler would read three extra bytes of whatever the register held and
	/// could report true for a false result.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern unsafe bool dlt(std.codecvt_base* p0);

	/// <summary>
	/// Parameter layout: p1 is a multibyte state object. Next comes a byte range given by begin
	/// pointer p2 and end pointer p3, with p4 as an out slot for a byte pointer. Then comes a
	/// UTF-16 range p5 to p6, with p7 as an out slot for a char pointer. Every buffer must stay
	/// pinned until the call returns.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dlu(std.ea* p0, _Mbstatet* p1, sbyte* p2, sbyte* p3, sbyte** p4, char* p5, char* p6, char** p7);

	/// <summary>
	/// Mirrors dlu with the two ranges swapped: UTF-16 in p2 to p3, bytes in p5 to p6, and each out
	/// slot typed to match its range. Because char* and sbyte* do not convert into each other,
	/// passing the arguments in dlu's order here fails to compile.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dlv(std.ea* p0, _Mbstatet* p1, char* p2, char* p3, char** p4, sbyte* p5, sbyte* p6, sbyte** p7);

	/// <summary>
	/// Takes the same state and byte range as dlu without the second range. p4 receives a byte
	/// pointer back.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dlw(std.ea* p0, _Mbstatet* p1, sbyte* p2, sbyte* p3, sbyte** p4);

	/// <summary>
	/// Cdecl, with no object pointer, so p0 is an ordinary argument and the caller cleans the
	/// stack. The facet double pointer gives the callee a slot it can write a facet address into,
	/// so the slot has to be valid, writable memory.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint dlx(std.locale.facet** p0, std.locale* p1);

	/// <summary>
	/// U2 marshals the char result as two bytes, one UTF-16 code unit. p1 is a signed byte, so a
	/// byte above 127 must be passed in its negative two's-complement form; for example, 0xE9 (233)
	/// is passed as 233 minus 256, which is -23.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U2)]
	internal static extern unsafe char dly(std.ef* p0, sbyte p1);

	/// <summary>
	/// Same Cdecl signature as dlx and doj. The three are separate entry points, so putting one in
	/// place of another still compiles, and only the name shows the mistake.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint dlz(std.locale.facet** p0, std.locale* p1);

	/// <summary>
	/// dma, dmb and dmc each return a one-byte bool for the std.ios_base object and follow the U1
	/// rule explained above dlt.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern unsafe bool dma(std.ios_base* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern unsafe bool dmb(std.ios_base* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern unsafe bool dmc(std.ios_base* p0);

	/// <summary>
	/// Returns a 32-bit int for p0 with no other input.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dmd(std.ios_base* p0);

	/// <summary>
	/// Passes p1 and p2 by value after the object. Both are plain 32-bit ints, so enum or flag
	/// values must be cast to int before the call.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dme(std.ios_base* p0, int p1, int p2);

	/// <summary>
	/// dmf is overloaded by argument count: this form takes only p0, and the next one adds a long.
	/// C# picks the overload from the arguments, so leaving out p1 quietly calls this form instead
	/// of failing.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dmf(std.ios_base* p0);

	/// <summary>
	/// p1 and the result are both 64-bit, so values beyond int range pass through without
	/// narrowing.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dmf(std.ios_base* p0, long p1);

	/// <summary>
	/// Returns a std.locale pointer and also takes one in p1. That storage belongs to the caller
	/// and must stay alive and, if managed, pinned across the call.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.locale* dmg(std.ios_base* p0, std.locale* p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmh(std.gh* p0);

	/// <summary>
	/// dmi has two overloads, taking double here and int further down. C# prefers the exact match,
	/// so dmi(p, 3) binds to the int form, while dmi(p, 3.0) or a float binds here. A long argument
	/// also lands here, because long converts implicitly to double but not to int.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ew* dmi(std.ew* p0, double p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmj(std.ew* p0);

	/// <summary>
	/// The dmk overloads differ only in p1's pointee type: double* here, int* further down. Pointer
	/// types do not convert implicitly, so passing the address of the wrong variable type fails to
	/// compile instead of reinterpreting its bytes.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gi* dmk(std.gi* p0, double* p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dml(std.gi* p0);

	/// <summary>
	/// dmm, dmn and dpv share this shape: a UTF-16 pointer p1 with a 64-bit count p2 and a 64-bit
	/// result. If p1 comes from a managed string or array, it must stay inside a fixed block until
	/// the call returns, because the native side sees only the raw address.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dmm(std.ge* p0, char* p1, long p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dmn(std.ge* p0, char* p1, long p2);

	/// <summary>
	/// dmo, dmp, dmr, dmv, dmy and dmz each take only the object pointer and return nothing, so any
	/// effect shows only through that object.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmo(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmp(std.gj* p0);

	/// <summary>
	/// Pairs a byte pointer with a 64-bit length and returns the same pointer type it received in
	/// p0.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gn* dmq(std.gn* p0, sbyte* p1, long p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmr(std.gn* p0);

	/// <summary>
	/// Takes a std.go object plus a std.gf pointer and returns a std.gf pointer.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gf* dms(std.go* p0, std.gf* p1);

	/// <summary>
	/// The long comes before the int. If an int is passed first, it still compiles by widening;
	/// passing a long in p2's place does not, so most swapped calls fail to build.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.go* dmt(std.go* p0, long p1, int p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.go* dmu(std.go* p0, sbyte* p1, long p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmv(std.go* p0);

	/// <summary>
	/// dmw and dmx take a byte pointer and a 64-bit length; the pinning rule noted at dmm applies
	/// to p1.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dmw(std.gl* p0, sbyte* p1, long p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dmx(std.gl* p0, sbyte* p1, long p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmy(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dmz(std.gp* p0);

	/// <summary>
	/// dna and dnb type both ranges as bytes. Unlike dlu and dlv, the compiler cannot catch swapped
	/// ranges here, so the argument order has to be checked by hand.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dna(std.fw* p0, _Mbstatet* p1, sbyte* p2, sbyte* p3, sbyte** p4, sbyte* p5, sbyte* p6, sbyte** p7);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dnb(std.fw* p0, _Mbstatet* p1, sbyte* p2, sbyte* p3, sbyte** p4, sbyte* p5, sbyte* p6, sbyte** p7);

	/// <summary>
	/// Takes the std.gh object, a std.ge pointer and an int, and returns a std.gh pointer.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gh* dnc(std.gh* p0, std.ge* p1, int p2);

	/// <summary>
	/// U1 marshals the bool p2 as a single byte. dne, dnu and dos share this layout of object,
	/// pointer, bool and int.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ew* dnd(std.ew* p0, std.ge* p1, [MarshalAs(UnmanagedType.U1)] bool p2, int p3);

	/// <summary>
	/// Second dmk overload, taking int*. The int it points to must be a 32-bit slot; passing the
	/// address of a long does not compile.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gi* dmk(std.gi* p0, int* p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gi* dne(std.gi* p0, std.ge* p1, [MarshalAs(UnmanagedType.U1)] bool p2, int p3);

	/// <summary>
	/// dnf, dnh, dni, dnj, dnm through dnp and dow each take only the std.ge object and return a
	/// char pointer into native memory. The garbage collector does not track that pointer, so
	/// nothing managed keeps its target alive.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dnf(std.ge* p0);

	/// <summary>
	/// dng has two overloads: three char pointers here and two further down. The argument count
	/// picks which native entry runs, so adding or dropping an argument changes the function that
	/// is called, not just its inputs.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dng(std.ge* p0, char* p1, char* p2, char* p3);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dnh(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dni(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dnj(std.ge* p0);

	/// <summary>
	/// Same three-char-pointer shape as the first dng overload, but a separate entry point.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dnk(std.ge* p0, char* p1, char* p2, char* p3);

	/// <summary>
	/// dnl, dnx and doc take a single 32-bit int after the object.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dnl(std.ge* p0, int p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dnm(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dnn(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dno(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dnp(std.ge* p0);

	/// <summary>
	/// Returns a pointer of the same type as p0 and takes nothing else.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gj* dnq(std.gj* p0);

	/// <summary>
	/// Returns one UTF-16 unit through U2, the same rule as dly.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U2)]
	internal static extern unsafe char dnr(std.gj* p0);

	/// <summary>
	/// Takes a std.gj object and returns a std.ge pointer, so this is how code holding only the
	/// std.gj reaches a std.ge.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ge* dns(std.gj* p0);

	/// <summary>
	/// dnt, dor, dpt and doi share an int followed by a one-byte bool, each on its own object type.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dnt(std.gj* p0, int p1, [MarshalAs(UnmanagedType.U1)] bool p2);

	/// <summary>
	/// Same object, pointer, bool and int layout as dos, but on std.gn with a std.gl pointer.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gn* dnu(std.gn* p0, std.gl* p1, [MarshalAs(UnmanagedType.U1)] bool p2, int p3);

	/// <summary>
	/// dnv and dny return 64-bit values from std.gl, while dpq, dpz and dqa return 32-bit ones from
	/// the same type. Each result has to be stored in a variable of matching width.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dnv(std.gl* p0);

	/// <summary>
	/// dnw, dnz, doa, dob, dod to dog and dpb each return a byte pointer taken from the std.gl
	/// object.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dnw(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dnx(std.gl* p0, int p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dny(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dnz(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* doa(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dob(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void doc(std.gl* p0, int p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dod(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* doe(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dof(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dog(std.gl* p0);

	/// <summary>
	/// Returns a std.gp pointer from a std.gp object with no other input.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gp* doh(std.gp* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void doi(std.gp* p0, int p1, [MarshalAs(UnmanagedType.U1)] bool p2);

	/// <summary>
	/// Third entry with the Cdecl facet-slot signature of dlx and dlz.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint doj(std.locale.facet** p0, std.locale* p1);

	/// <summary>
	/// Same shape as dlw, but the first argument is a std.fw object.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dok(std.fw* p0, _Mbstatet* p1, sbyte* p2, sbyte* p3, sbyte** p4);

	/// <summary>
	/// dol returns its own object type. dom, with the same object and no result, is a separate
	/// entry.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ew* dol(std.ew* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dom(std.ew* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void don(std.ge* p0);

	/// <summary>
	/// Two-pointer dng overload. Its argument count keeps it apart from the three-pointer form.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dng(std.ge* p0, char* p1, char* p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort doo(std.ge* p0, [MarshalAs(UnmanagedType.U2)] char p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ge* dop(std.ge* p0);

	/// <summary>
	/// Takes a std.gj object and returns a std.ew pointer.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ew* doq(std.gj* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dor(std.gj* p0, int p1, [MarshalAs(UnmanagedType.U1)] bool p2);

	/// <summary>
	/// Same object, pointer, bool and int layout as dnu, on std.go.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.go* dos(std.go* p0, std.gl* p1, [MarshalAs(UnmanagedType.U1)] bool p2, int p3);

	/// <summary>
	/// The seven-argument dot takes two groups of out slots, each with two byte-pointer slots and
	/// one int slot. Every slot must point to writable storage. The one-argument overload below
	/// shares the name but is a different entry.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dot(std.gl* p0, sbyte** p1, sbyte** p2, int* p3, sbyte** p4, sbyte** p5, int* p6);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dot(std.gl* p0);

	/// <summary>
	/// dou and the first dpa overload take three byte pointers after the object. dpa also has a
	/// two-pointer overload further down.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dou(std.gl* p0, sbyte* p1, sbyte* p2, sbyte* p3);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gl* dov(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe char* dow(std.ge* p0);

	/// <summary>
	/// dox and doz each return a std.locale pointer and take one in p1; the storage rule from dmg
	/// applies.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.locale* dox(std.ge* p0, std.locale* p1);

	/// <summary>
	/// Takes two std.gn pointers, the object first and the second as an argument.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void doy(std.gn* p0, std.gn* p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.locale* doz(std.gl* p0, std.locale* p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpa(std.gl* p0, sbyte* p1, sbyte* p2, sbyte* p3);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* dpb(std.gl* p0);

	/// <summary>
	/// Fills the three out slots with the addresses of the stream's internal buffer base, current
	/// position and remaining count. Code can then read or move through the buffer in place, but
	/// only while no other stream call runs on the same stream. Returns 0 on success.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int _get_stream_buffer_pointers(_iobuf* p0, sbyte*** p1, sbyte*** p2, int** p3);

	/// <summary>
	/// Seeks with a 64-bit offset, so positions past 2 GB work. p2 is the origin: 0 for the start,
	/// 1 for the current position, 2 for the end. Returns 0 on success and nonzero on failure.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int _fseeki64(_iobuf* p0, long p1, int p2);

	/// <summary>
	/// Reads up to p2 elements of p1 bytes each into p0 and returns the number of complete elements
	/// read. A count below p2 means end of file or an error.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint fread(void* p0, uint p1, uint p2, _iobuf* p3);

	/// <summary>
	/// Restores a position that fgetpos filled earlier. The 64-bit slot has to come from fgetpos on
	/// the same stream. Returns 0 on success.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int fsetpos(_iobuf* p0, long* p1);

	/// <summary>
	/// Builds a name from directory p0, up to three characters of prefix p1 and number p2, and
	/// writes it into p3, which must hold MAX_PATH characters. If p2 is 0, the function picks a
	/// unique number and creates an empty file. Returns 0 on failure.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint GetTempFileNameW(char* p0, char* p1, uint p2, char* p3);

	/// <summary>
	/// A null p0 returns the handle of the process's executable. The handle is not
	/// reference-counted and must not be freed.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe HINSTANCE__* GetModuleHandleW(char* p0);

	/// <summary>
	/// Pushes one byte back onto the stream so the next read returns it. It returns that byte, or
	/// EOF on failure. Only one pushback is guaranteed.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int ungetc(int p0, _iobuf* p1);

	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern int __CxxQueryExceptionSize();

	/// <summary>
	/// Raises native exception object p0, described by p1. Control does not return normally; it
	/// leaves through the exception.
	/// </summary>
	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void _CxxThrowException(void* p0, _s__ThrowInfo* p1);

	/// <summary>
	/// p2 selects full, line or no buffering, and p3 is the buffer size. It must be called before
	/// any other operation on the stream, or the result is undefined. Returns 0 on success.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int setvbuf(_iobuf* p0, sbyte* p1, int p2, uint p3);

	/// <summary>
	/// Declared extern with no DllImport, so no library is named. The body has to be native code
	/// within the module itself. The same applies to every extern here without DllImport.
	/// </summary>
	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* __std_find_trivial_2(void* p0, void* p1, ushort p2);

	/// <summary>
	/// Stores the stream's current position in the 64-bit slot p1, for a later fsetpos. Returns 0
	/// on success.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int fgetpos(_iobuf* p0, long* p1);

	/// <summary>
	/// First step of the resource chain: FindResourceW, then LoadResource, then LockResource for
	/// the data pointer, with SizeofResource giving the byte length. A null result here ends the
	/// chain.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe HRSRC__* FindResourceW(HINSTANCE__* p0, char* p1, char* p2);

	/// <summary>
	/// Takes the module and the HRSRC that FindResourceW returned for that module. Returns null on
	/// failure.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* LoadResource(HINSTANCE__* p0, HRSRC__* p1);

	/// <summary>
	/// __CxxDetectRethrow, __CxxRegisterExceptionObject and __CxxUnregisterExceptionObject take the
	/// same opaque exception pointers. A registration has to be matched by an unregistration on the
	/// same object.
	/// </summary>
	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int __CxxDetectRethrow(void* p0);

	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void __CxxUnregisterExceptionObject(void* p0, int p1);

	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int __CxxExceptionFilter(void* p0, void* p1, int p2, void* p3);

	/// <summary>
	/// Turns the value from LoadResource into a pointer to the resource bytes. The memory stays
	/// mapped with the module and must not be written to or freed.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* LockResource(void* p0);

	/// <summary>
	/// Writes p2 elements of p1 bytes each from p0 and returns the number written. A result below
	/// p2 signals an error.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint fwrite(void* p0, uint p1, uint p2, _iobuf* p3);

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* __std_search_2(void* p0, void* p1, void* p2, uint p3);

	/// <summary>
	/// _lock_file and _unlock_file must be paired on the same stream, including on error paths. A
	/// stream left locked blocks every other thread that uses it.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void _lock_file(_iobuf* p0);

	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void _unlock_file(_iobuf* p0);

	/// <summary>
	/// Returns one UTF-16 unit, or WEOF as 0xFFFF on end of file or error. The caller has to check
	/// ferror or feof to tell a real 0xFFFF from the end.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort fgetwc(_iobuf* p0);

	/// <summary>
	/// Destroys an exception-pointer object that __ExceptionPtrCopy or similar code filled. Each
	/// filled object is destroyed once.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void __ExceptionPtrDestroy(void* p0);

	/// <summary>
	/// Blocks the calling thread for p0 milliseconds. A value of 0 gives up the rest of the time
	/// slice to other ready threads.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern void Sleep(uint p0);

	[DllImport("libc", EntryPoint = "free", CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void delete(void* p0, uint p1);

	/// <summary>
	/// Returns an int so that EOF (-1) stays distinct from byte 255. Narrowing the result to a byte
	/// before comparing with EOF makes the two indistinguishable.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int fgetc(_iobuf* p0);

	/// <summary>
	/// Copies exception message data from p0 into p1. Each copy must later be released with
	/// __std_exception_destroy.
	/// </summary>
	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void __std_exception_copy(__std_exception_data* p0, __std_exception_data* p1);

	/// <summary>
	/// Pushes one UTF-16 unit back onto the stream. It returns that unit, or WEOF on failure.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort ungetwc(ushort p0, _iobuf* p1);

	/// <summary>
	/// Writes the temp directory, ending in a backslash, into p1. It returns the length without the
	/// terminator, or the required size when that exceeds p0, so a result greater than p0 means the
	/// buffer is too small. Returns 0 on failure.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint GetTempPathW(uint p0, char* p1);

	/// <summary>
	/// Deletes the file at the narrow path p0. Returns 0 on success and nonzero on failure.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int remove(sbyte* p0);

	/// <summary>
	/// Cdecl, so p0 is an ordinary argument even though it is an object pointer. p1 is 64-bit.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ex* dpc(std.ex* p0, long p1);

	/// <summary>
	/// dpd and dpf each take one byte pointer and return nothing.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpd(sbyte* p0);

	/// <summary>
	/// dpe has two overloads: UTF-16 p0 here and bytes further down. The pointer type picks the
	/// native entry. Both return a C stream pointer of the type that the fread, fwrite and fclose
	/// calls here accept.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe _iobuf* dpe(char* p0, int p1, int p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpf(sbyte* p0);

	/// <summary>
	/// dpg, dph and dpi take no arguments. dph returns its bool as one byte, following the U1 rule.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern void dpg();

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern bool dph();

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.locale._Locimp* dpi();

	/// <summary>
	/// p0 is the std._Lockit object and p1 an int. dpk takes only the same object type.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std._Lockit* dpj(std._Lockit* p0, int p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpk(std._Lockit* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void __ExceptionPtrCopy(void* p0, void* p1);

	/// <summary>
	/// Writes one UTF-16 unit and returns it, or WEOF on failure.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort fputwc([MarshalAs(UnmanagedType.U2)] char p0, _iobuf* p1);

	/// <summary>
	/// Flushes and closes the stream. Afterwards the pointer is invalid even if the call failed.
	/// Returns 0 on success.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int fclose(_iobuf* p0);

	/// <summary>
	/// The @ prefix allows the C# keyword as an identifier, and EntryPoint binds it to malloc.
	/// Returns null when p0 bytes cannot be allocated.
	/// </summary>
	[DllImport("libc", EntryPoint = "malloc", CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* @new(uint p0);

	/// <summary>
	/// Writes out buffered output for p0. Returns 0 on success, or EOF on failure.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int fflush(_iobuf* p0);

	/// <summary>
	/// Reports an invalid-parameter failure and ends the process. The call does not return.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void _invoke_watson(char* p0, char* p1, char* p2, uint p3, uint p4);

	/// <summary>
	/// p0 must be EOF or a value representable as unsigned char. Other negative values are
	/// undefined, so a signed byte has to be widened through byte first.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern int toupper(int p0);

	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int __CxxRegisterExceptionObject(void* p0, void* p1);

	/// <summary>
	/// Copies p2 bytes and, unlike memcpy, gives the right result when source and destination
	/// overlap. Returns p0.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* memmove(void* p0, void* p1, uint p2);

	/// <summary>
	/// Allocates p0 times p1 bytes, all set to zero, and returns null on failure.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* calloc(uint p0, uint p1);

	/// <summary>
	/// Writes the byte p0, converted to unsigned char, and returns it, or EOF on error.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int fputc(int p0, _iobuf* p1);

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* __std_remove_2(void* p0, void* p1, ushort p2);

	/// <summary>
	/// Returns the resource's byte length, or 0 on failure, for reading the LockResource data.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint SizeofResource(HINSTANCE__* p0, HRSRC__* p1);

	/// <summary>
	/// dpl has two overloads, with and without a trailing uint. Both are bound in the module, as
	/// described at __std_find_trivial_2.
	/// </summary>
	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpl(void* p0, uint p1);

	/// <summary>
	/// Frees what __std_exception_copy stored in p0. It is called once for each copy.
	/// </summary>
	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void __std_exception_destroy(__std_exception_data* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort dpm(std.gi* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dpn(std.go* p0);

	/// <summary>
	/// int overload of dmi. An int argument binds here rather than to the double form.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.ew* dmi(std.ew* p0, int p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort dpo(std.ge* p0);

	/// <summary>
	/// Takes a signed byte and returns a UTF-16 unit; the sign rule from dly applies to p1.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U2)]
	internal static extern unsafe char dpp(std.gj* p0, sbyte p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dpq(std.gl* p0);

	/// <summary>
	/// Both the byte argument and the byte result are signed, so 0xFF round-trips as -1.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte dpr(std.gp* p0, sbyte p1);

	/// <summary>
	/// Takes a std.gp object and returns a std.gl pointer.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gl* dps(std.gp* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpt(std.gp* p0, int p1, [MarshalAs(UnmanagedType.U1)] bool p2);

	/// <summary>
	/// dpu and dpy take and return one-byte bools.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern unsafe bool dpu(std.gi* p0, [MarshalAs(UnmanagedType.U1)] bool p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dpv(std.ge* p0, char* p1, long p2);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort dpw(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe ushort dpx(std.ge* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	[return: MarshalAs(UnmanagedType.U1)]
	internal static extern unsafe bool dpy(std.go* p0, [MarshalAs(UnmanagedType.U1)] bool p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dpz(std.gl* p0);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int dqa(std.gl* p0);

	/// <summary>
	/// Scans the UTF-16 buffer p0 of p1 units from the end and returns the index of the last unit
	/// equal to any of the p3 units in p2. For example, with p0 = "a/b\c" (p1 = 5) and p2 = "/\"
	/// (p3 = 2), index 4 'c' fails and index 3 '\' matches, so the result is 3.
	/// </summary>
	[SuppressUnmanagedCodeSecurity]
	internal static unsafe uint __std_find_last_of_trivial_pos_2(void* p0, uint p1, void* p2, uint p3)
	{
		// Decrementing inside the test visits p1 - 1 down to 0. The check uses the value before it
		// wraps, so p1 = 0 runs no iterations.
		for (uint i = p1; i-- > 0;)
		{
			for (uint j = 0; j < p3; j++)
			{
				// Both buffers are read as 16-bit units. The cost is p1 times p3 comparisons in
				// the worst case.
				if (((char*)p0)[i] == ((char*)p2)[j])
				{
					return i;
				}
			}
		}
		// Returned when nothing matches, including when p1 or p3 is 0. Callers compare against
		// uint.MaxValue.
		return uint.MaxValue;
	}

	/// <summary>
	/// Returns a 64-bit tick count with no arguments, so two readings can be subtracted for an
	/// interval.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern long _Xtime_get_ticks();

	/// <summary>
	/// Forward twin of the last-of search. With the same "a/b\c" and "/\" inputs, index 0 'a' fails
	/// and index 1 '/' matches, so it returns 1.
	/// </summary>
	[SuppressUnmanagedCodeSecurity]
	internal static unsafe uint __std_find_first_of_trivial_pos_2(void* p0, uint p1, void* p2, uint p3)
	{
		// Ascending order makes the first hit the lowest index. Returns uint.MaxValue on no match
		// or on empty input.
		for (uint i = 0; i < p1; i++)
		{
			for (uint j = 0; j < p3; j++)
			{
				if (((char*)p0)[i] == ((char*)p2)[j])
				{
					return i;
				}
			}
		}
		return uint.MaxValue;
	}

	/// <summary>
	/// Returns the smaller argument. If one argument is NaN, the other is returned.
	/// </summary>
	[DllImport("libm.so.6", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern double fmin(double p0, double p1);

	/// <summary>
	/// Writes the module's path into p1 and returns its length. If the path is truncated, it
	/// returns p2 and sets ERROR_INSUFFICIENT_BUFFER, so a result equal to p2 means the buffer may
	/// be too small.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint GetModuleFileNameW(HINSTANCE__* p0, char* p1, uint p2);

	/// <summary>
	/// Splits p0 into its integral part, stored in *p1, and its fractional part, which is returned;
	/// both keep p0's sign. For example, -3.75 stores -3.0 and returns -0.75.
	/// </summary>
	[DllImport("libm.so.6", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe double modf(double p0, double* p1);

	/// <summary>
	/// Takes a 64-bit value after the std.ios_base object and returns a 64-bit value.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe long dqb(std.ios_base* p0, long p1);

	/// <summary>
	/// Returns the larger argument. If one argument is NaN, the other is returned.
	/// </summary>
	[DllImport("libm.so.6", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern double fmax(double p0, double p1);

	/// <summary>
	/// Takes a std.gn object and an int, and returns a std.gn pointer.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.gn* dqc(std.gn* p0, int p1);

	/// <summary>
	/// dqd has two overloads, long* and int*. The pointee width picks the native entry, and pointer
	/// types do not convert, so a mismatched variable fails to compile.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.go* dqd(std.go* p0, long* p1);

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe std.go* dqd(std.go* p0, int* p1);

	/// <summary>
	/// Two-byte-pointer dpa overload. Its argument count keeps it apart from the three-pointer
	/// form.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpa(std.gl* p0, sbyte* p1, sbyte* p2);

	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* malloc(uint p0);

	/// <summary>
	/// Converts bytes from p3 into p1, which has room for p2 units, writing at most p4 units. *p0
	/// receives the count including the terminator. Returns 0 or an errno value.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int mbstowcs_s(uint* p0, char* p1, uint p2, sbyte* p3, uint p4);

	/// <summary>
	/// Converts UTF-16 from p3 into bytes in p1. It follows the same size, count and errno
	/// conventions as mbstowcs_s.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int wcstombs_s(uint* p0, sbyte* p1, uint p2, char* p3, uint p4);

	/// <summary>
	/// p0 is the code page. p3 = -1 reads up to the terminator and includes it in the count. p5 = 0
	/// returns the required size without writing. Returns 0 on failure.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int WideCharToMultiByte(uint p0, uint p1, char* p2, int p3, sbyte* p4, int p5, sbyte* p6, int* p7);

	/// <summary>
	/// free(null) does nothing. A block must be released only once.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void free(void* p0);

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* dqe(uint p0);

	/// <summary>
	/// Returns the magnitude of p0 with the sign of p1; for example, copysign(2.0, -0.0) is -2.0.
	/// </summary>
	[DllImport("libm.so.6", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern double copysign(double p0, double p1);

	/// <summary>
	/// Sets the calling thread's errno to p0. Returns 0 on success.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern int _set_errno(int p0);

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* __std_find_last_trivial_2(void* p0, void* p1, ushort p2);

	/// <summary>
	/// Parses p0 in base p2, where 0 detects a 0x or 0 prefix, and points *p1 at the first unparsed
	/// character. On overflow it returns the largest unsigned long and sets errno to ERANGE.
	/// </summary>
	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint strtoul(sbyte* p0, sbyte** p1, int p2);

	/// <summary>
	/// Closes a search handle from FindFirstFileW. Returns 0 on failure.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int FindClose(void* p0);

	/// <summary>
	/// Byte-path dpe overload; the pointer type selects it instead of the UTF-16 form.
	/// </summary>
	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe _iobuf* dpe(sbyte* p0, int p1, int p2);

	/// <summary>
	/// Byte-sized twins of the _2 forms, taking a byte value instead of a ushort. They are bound in
	/// the module.
	/// </summary>
	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* __std_remove_1(void* p0, void* p1, byte p2);

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* __std_find_trivial_1(void* p0, void* p1, byte p2);

	/// <summary>
	/// Advances the search and fills p1. It returns 0 when done or on failure, and with
	/// SetLastError the code then reads ERROR_NO_MORE_FILES to tell the normal end from an error.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int FindNextFileW(void* p0, _WIN32_FIND_DATAW* p1);

	/// <summary>
	/// Returns the length without the terminator, or the required size including it when the p1
	/// buffer is too small. *p3 receives a pointer to the file-name part.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe uint GetFullPathNameW(char* p0, uint p1, char* p2, char** p3);

	/// <summary>
	/// On failure it returns INVALID_HANDLE_VALUE, not null, so a null check misses the error. A
	/// valid handle must be closed with FindClose.
	/// </summary>
	[DllImport("KERNEL32.dll", SetLastError = true, CallingConvention = CallingConvention.StdCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* FindFirstFileW(char* p0, _WIN32_FIND_DATAW* p1);

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void dpl(void* p0);

	/// <summary>
	/// __FrameUnwindFilter and the __current_exception pair expose the runtime's per-thread
	/// exception state. Their results are valid only while that exception is being handled.
	/// </summary>
	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe int __FrameUnwindFilter(_EXCEPTION_POINTERS* p0);

	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void** __current_exception_context();

	/// <summary>
	/// terminate and abort end the process without returning. _cexit runs exit-time cleanup and
	/// flushes streams but leaves the process running.
	/// </summary>
	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern void terminate();

	[DllImport("vcruntime140.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void** __current_exception();

	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* _getFiberPtrId();

	[DllImport("ucrtbase.dll", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern void _cexit();

	[DllImport("libc", SetLastError = true, CallingConvention = CallingConvention.Cdecl)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern void abort();

	/// <summary>
	/// Sets up the stack overrun cookie. It must run before any cookie-checked function returns.
	/// </summary>
	[MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern void __security_init_cookie();

	/// <summary>
	/// FixedAddressValueType gives each of these static fields one address for the whole app
	/// domain, so native code may keep a pointer to it.
	/// </summary>
	[FixedAddressValueType]
	internal static h.Progress arw;

	[FixedAddressValueType]
	internal static int ary;

	[FixedAddressValueType]
	internal static h.Progress arz;

	[FixedAddressValueType]
	internal static int ase;

	[FixedAddressValueType]
	internal static h.Progress asf;

	[FixedAddressValueType]
	internal static bool ash;

	[FixedAddressValueType]
	internal static h.Progress asi;

	/// <summary>
	/// Points into a sequence of unmanaged function pointers that take and return nothing.
	/// __onexitbegin_app_domain and the uint size field go with it.
	/// </summary>
	[FixedAddressValueType]
	internal unsafe static delegate*<void>* __onexitend_app_domain;

	[FixedAddressValueType]
	internal unsafe static void* asv;

	[FixedAddressValueType]
	internal static int asw;

	[FixedAddressValueType]
	internal static uint __exit_list_size_app_domain;

	[FixedAddressValueType]
	internal unsafe static delegate*<void>* __onexitbegin_app_domain;
}
