// Native C runtime, Windows and C++/CLI support types that the decompiled kernel names.
using System.Runtime.InteropServices;

public struct _Cvtvec { }
public struct _Mbstatet { }
public struct _iobuf { }
public struct HINSTANCE__ { }
public struct HRSRC__ { }
public struct __std_exception_data { }
public struct _s__ThrowInfo { }
public struct _EXCEPTION_POINTERS { }
public struct _WIN32_FIND_DATAW { }

namespace msclr
{
	/// <summary>A gcroot: one 4-byte slot holding a GC handle.</summary>
	public struct uv { public int handle; }
}

namespace h { public struct Progress { } }
namespace aa { public struct __clr_placement_new_t { } }
namespace ag { public struct __clr_placement_new_t { } }
namespace ai { public struct __clr_placement_new_t { } }
namespace aj { public struct __clr_placement_new_t { } }
namespace o { public struct __clr_placement_new_t { } }
namespace p { public struct __clr_placement_new_t { } }
namespace q { public struct __clr_placement_new_t { } }
namespace w { public struct __clr_placement_new_t { } }
