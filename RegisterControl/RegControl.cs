/*
 * Declares the managed view of a COM class and the interfaces it exposes, so .NET code can create
 * the object and call it through the runtime's COM interop layer. RegControlClass carries the
 * class GUID and forwards each extern method to the COM object. _RegControl and the four
 * RegControl___v interfaces describe the same seven calls, each under its own interface ID. No
 * method computes anything here: each result comes back from the COM object as a marshaled BSTR
 * string, VARIANT object or boolean, matched across all these types by DispId.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

// 
// This file contains the definition for the CoClass RegControl
// and is intended to be used with compilers that support classes
// that have [ ComSourceInterfaces( type ) ].
// 

namespace RegisterControl
{
    /// <summary>
    /// Entries in this string are separated by null characters and the list ends with a double
    /// null, so a further source interface would go before the terminator as its full
    /// namespace-qualified name.
    /// </summary>
    [ComSourceInterfaces("RegisterControl.__RegControl\0\0")]
    [ComImport, Guid("DA850328-1285-42CB-81FD-231867902115"), ClassInterface(ClassInterfaceType.None), TypeLibType(36)]
    public class RegControlClass : _RegControl, RegControl, __RegControl_Event
    {
        /// <summary>
        /// ComImport with InternalCall and Runtime code type means the runtime supplies every body
        /// here and routes the call to the COM object. Each DispId must stay equal to the one on
        /// the same method in _RegControl and the RegControl___v interfaces, or late-bound callers
        /// reach the wrong member.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void init();
        /// <summary>
        /// Closeinit takes and returns nothing, so a failure HRESULT from the COM object can only
        /// reach the caller as an exception raised by the interop layer.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Closeinit();
        /// <summary>
        /// The returned BSTR is copied into a managed string by the marshaler, and a null BSTR
        /// arrives as a null string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GenerateSecuritycode();
        /// <summary>
        /// With no MarshalAs, a bool return on a COM method is marshaled as VARIANT_BOOL: 0 becomes
        /// false and any other value true.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool CheckForInternet();
        /// <summary>
        /// UnmanagedType.Struct on an object return means a VARIANT whose managed type depends on
        /// what the COM object stores in it. For example, a SAFEARRAY arrives as a managed array
        /// and VT_EMPTY as null, so callers must check the type before casting.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object GenerateCodes();
        /// <summary>
        /// Marshaled like GenerateSecuritycode; the differing order of attributes has no effect.
        /// </summary>
        [DispId(1610809372)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetURL();
        /// <summary>
        /// Same VARIANT return as GenerateCodes, so the result may be null or of any type the COM
        /// side chooses.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object CreatetableLicencetable();
    }

    /// <summary>
    /// Declares the same seven members and DispIds as _RegControl under its own interface ID. Calls
    /// bound through this interface use slots in declaration order, so its members must not be
    /// reordered or removed.
    /// </summary>
    [ComImport, Guid("178BB920-0E4D-466F-B8EB-978010D6B3D1"), TypeLibType(16)]
    public interface RegControl___v0
    {
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void init();
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Closeinit();
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GenerateSecuritycode();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CheckForInternet();
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GenerateCodes();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GetURL();
        [DispId(1610809374)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object CreatetableLicencetable();
    }

    /// <summary>
    /// Identical member list and DispIds to RegControl___v0; only the GUID differs, and the GUID
    /// alone decides which interface the COM object is queried for.
    /// </summary>
    [ComImport, TypeLibType(16), Guid("952077B8-EF9F-440F-86CB-2A4B1675EF56")]
    public interface RegControl___v1
    {
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void init();
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Closeinit();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GenerateSecuritycode();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CheckForInternet();
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GenerateCodes();
        [DispId(1610809372)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GetURL();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809374)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object CreatetableLicencetable();
    }

    /// <summary>
    /// Same members and DispIds again, under a separate interface ID.
    /// </summary>
    [ComImport, Guid("EF95B702-652E-4881-8A27-3DD6A21C9EB8"), TypeLibType(16)]
    public interface RegControl___v2
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        void init();
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Closeinit();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809347)]
        string GenerateSecuritycode();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CheckForInternet();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809356)]
        object GenerateCodes();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809372)]
        string GetURL();
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object CreatetableLicencetable();
    }

    /// <summary>
    /// Same members and DispIds again, under a separate interface ID.
    /// </summary>
    [ComImport, TypeLibType(16), Guid("E29936CF-5598-499C-A16E-79E07380CE19")]
    public interface RegControl___v3
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        void init();
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Closeinit();
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GenerateSecuritycode();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CheckForInternet();
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object GenerateCodes();
        [DispId(1610809372)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GetURL();
        [DispId(1610809374)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object CreatetableLicencetable();
    }

    /// <summary>
    /// RegControlClass implements this interface, so its extern methods map onto these members by
    /// name and signature, and both lists must change together.
    /// </summary>
    [ComImport, Guid("5355DB3C-0442-4764-B768-61930C3E9F9C"), TypeLibType(4304)]
    public interface _RegControl
    {
        /// <summary>
        /// Under the default dual layout, slots 0–2 belong to IUnknown and 3–6 to IDispatch. That
        /// puts init in slot 7 and CreatetableLicencetable in slot 13, which is why declaration
        /// order matters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        void init();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809346)]
        void Closeinit();
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GenerateSecuritycode();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CheckForInternet();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GenerateCodes();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809372)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetURL();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809374)]
        object CreatetableLicencetable();
    }
}
