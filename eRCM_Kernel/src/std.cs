// C++ standard library types of the 32-bit build, as the decompiled kernel uses them.
using System.Runtime.InteropServices;

namespace std
{
	/// <summary>
	/// Empty structs like this one take one byte in C# and hold no fields, so the kernel can name
	/// them as types or pointer targets but read nothing through them.
	/// </summary>
	public unsafe struct _Container_base0 { }
	public unsafe struct _Locinfo { }
	public unsafe struct _Lockit { }
	public unsafe struct _One_then_variadic_args_t { }
	public unsafe struct _Value_init_tag { }
	public unsafe struct _Zero_then_variadic_args_t { }
	/// <summary>
	/// A single pointer to 2-byte UTF-16 chars; cq and ib hold one pointer to 1-byte sbyte values,
	/// so one element step moves 1 byte instead of 2.
	/// </summary>
	public unsafe struct cc { public char* _Ptr; }
	public unsafe struct codecvt_base { }
	public unsafe struct cq { public sbyte* _Ptr; }
	/// <summary>
	/// A 16-byte inline buffer followed by two uints, so with sequential layout the struct is 24
	/// bytes: 16 + 4 + 4.
	/// </summary>
	public unsafe struct dv { public fixed sbyte _Bx[16]; public uint _Mysize; public uint _Myres; }
	/// <summary>
	/// Eight C# chars take 16 bytes, the same as dv's sixteen sbytes, so this struct is also 24
	/// bytes; only the element width differs.
	/// </summary>
	public unsafe struct dx { public fixed char _Bx[8]; public uint _Mysize; public uint _Myres; }
	public unsafe struct ea { }
	public unsafe struct ef { }
	public unsafe struct el { }
	public unsafe struct ew { }
	public unsafe struct ex { }
	public unsafe struct fp { }
	public unsafe struct fw { }
	public unsafe struct ge { }
	public unsafe struct gf { }
	public unsafe struct gh { }
	public unsafe struct gi
	{
		/// <summary>
		/// gi and go each declare their own nested sentry with one bool, so gi.sentry and go.sentry
		/// are distinct types.
		/// </summary>
		public struct sentry { public bool _Ok; }
	}
	public unsafe struct gj { }
	public unsafe struct gl { }
	public unsafe struct gn { }
	public unsafe struct go
	{
		public struct sentry { public bool _Ok; }
	}
	public unsafe struct gp { }
	public unsafe struct gu { }
	public unsafe struct gx { }
	public unsafe struct hd { }
	public unsafe struct hx { }
	public unsafe struct ib { public sbyte* _Ptr; }
	/// <summary>
	/// Three pointers of one element type, 4 bytes each in a 32-bit process, so 12 bytes there and
	/// 24 in a 64-bit one; the elements are dx, so one step moves 24 bytes.
	/// </summary>
	public unsafe struct im { public dx* _Myfirst; public dx* _Mylast; public dx* _Myend; }
	/// <summary>
	/// The elements are ip triples, which point to floats, giving two levels of triples; jg and jv
	/// have this same layout.
	/// </summary>
	public unsafe struct io { public ip* _Myfirst; public ip* _Mylast; public ip* _Myend; }
	public unsafe struct ios_base { }
	public unsafe struct ip { public float* _Myfirst; public float* _Mylast; public float* _Myend; }
	public unsafe struct iq { public ix* _Myfirst; public ix* _Mylast; public ix* _Myend; }
	public unsafe struct iu { }
	public unsafe struct iv { }
	public unsafe struct iw { }
	public unsafe struct ix { public uint* _Myfirst; public uint* _Mylast; public uint* _Myend; }
	public unsafe struct iy { }
	public unsafe struct je { public float* _Myfirst; public float* _Mylast; public float* _Myend; }
	public unsafe struct jf { public dx* _Myfirst; public dx* _Mylast; public dx* _Myend; }
	public unsafe struct jg { public ip* _Myfirst; public ip* _Mylast; public ip* _Myend; }
	public unsafe struct jh { public ix* _Myfirst; public ix* _Mylast; public ix* _Myend; }
	public unsafe struct ji { }
	public unsafe struct jj { }
	public unsafe struct jv { public ip* _Myfirst; public ip* _Mylast; public ip* _Myend; }
	public unsafe struct locale
	{
		public struct facet { }
		public struct _Locimp { }
	}
	public unsafe struct me { public dx* _Myfirst; public dx* _Mylast; public dx* _Myend; }
	public unsafe struct mk { public ix* _Myfirst; public ix* _Mylast; public ix* _Myend; }
	public unsafe struct ml { public float* _Myfirst; public float* _Mylast; public float* _Myend; }
	public unsafe struct mn { }
	public unsafe struct mt { public double* _Myfirst; public double* _Mylast; public double* _Myend; }
	public unsafe struct nj { }
	public unsafe struct nk { }
	public unsafe struct nl { }
	public unsafe struct nm { }
	public unsafe struct nn { public double* _Myfirst; public double* _Mylast; public double* _Myend; }
	public unsafe struct no { }
	public unsafe struct np { }
	public unsafe struct nq { }
	public unsafe struct nr { }
	public unsafe struct ns { }
	public unsafe struct nt { }
	public unsafe struct nu { public double* _Myfirst; public double* _Mylast; public double* _Myend; }
	public unsafe struct nx { public double* _Myfirst; public double* _Mylast; public double* _Myend; }
	public unsafe struct ob { public dx* _Myfirst; public dx* _Mylast; public dx* _Myend; }
	/// <summary>
	/// Unlike the triples above, the third pointer targets an empty struct and not the element
	/// type; od, oe, of and og follow the same pattern.
	/// </summary>
	public unsafe struct oc { public double* _Myfirst; public double* _Mylast; public nm* _Myend; }
	/// <summary>
	/// ProSimPreCalcAllDataType is declared with Size 12, so one element step from _Myfirst moves
	/// 12 bytes.
	/// </summary>
	public unsafe struct od { public eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Myfirst; public eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Mylast; public no* _Myend; }
	public unsafe struct oe { public int* _Myfirst; public int* _Mylast; public nq* _Myend; }
	public unsafe struct of { public short* _Myfirst; public short* _Mylast; public ns* _Myend; }
	/// <summary>
	/// ProSimDataTable is declared with Size 84, so each element step moves 84 bytes.
	/// </summary>
	public unsafe struct og { public eRCM_Kernel.classMain.ProSimDataTable* _Myfirst; public eRCM_Kernel.classMain.ProSimDataTable* _Mylast; public hx* _Myend; }
	/// <summary>
	/// The third field is named _Al and points to an empty struct; oi has the same shape over
	/// floats.
	/// </summary>
	public unsafe struct oh { public dx* _Myfirst; public dx* _Mylast; public iu* _Al; }
	public unsafe struct oi { public float* _Myfirst; public float* _Mylast; public iw* _Al; }
	/// <summary>
	/// oj, oo, ou, oy, pc and pg nest six levels, each holding triples of the next and ending at
	/// 4-byte ProSimPreCalcDataType values; os and ot match oj.
	/// </summary>
	public unsafe struct oj { public oo* _Myfirst; public oo* _Mylast; public oo* _Myend; }
	public unsafe struct oo { public ou* _Myfirst; public ou* _Mylast; public ou* _Myend; }
	public unsafe struct op { }
	public unsafe struct os { public oo* _Myfirst; public oo* _Mylast; public oo* _Myend; }
	public unsafe struct ot { public oo* _Myfirst; public oo* _Mylast; public oo* _Myend; }
	public unsafe struct ou { public oy* _Myfirst; public oy* _Mylast; public oy* _Myend; }
	public unsafe struct ov { }
	public unsafe struct ox { }
	public unsafe struct oy { public pc* _Myfirst; public pc* _Mylast; public pc* _Myend; }
	public unsafe struct oz { }
	public unsafe struct pb { }
	public unsafe struct pc { public pg* _Myfirst; public pg* _Mylast; public pg* _Myend; }
	public unsafe struct pd { }
	public unsafe struct pf { }
	public unsafe struct pg { public eRCM_Kernel.classZMethods.ProSimPreCalcDataType* _Myfirst; public eRCM_Kernel.classZMethods.ProSimPreCalcDataType* _Mylast; public eRCM_Kernel.classZMethods.ProSimPreCalcDataType* _Myend; }
	public unsafe struct ph { }
	public unsafe struct pj { }
	public unsafe struct pk { }
	public unsafe struct pl { }
	public unsafe struct pn { }
	public unsafe struct py { }
	public unsafe struct pz { }
	public unsafe struct qa { }
	public unsafe struct qb { }
	namespace chrono
	{
		/// <summary>
		/// The one long is 8 bytes in every process, unlike the pointer triples; nc has the same
		/// layout.
		/// </summary>
		public struct mv { public long __rep; }
		public struct nc { public long __rep; }
	}
}
