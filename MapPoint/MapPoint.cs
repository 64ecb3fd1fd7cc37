/*
 * Declares managed views of COM dual interfaces so .NET code can drive an external mapping server
 * through runtime callable wrappers: a collection of data sets, a data-type enumeration, a single
 * routing direction and a collection of directions. No member has a managed body. Each is imported
 * and marked InternalCall, so the runtime forwards every call to the COM object behind the
 * reference. The objects reach each other through returned interfaces: DataSets hands out DataSet
 * and DataMap objects, and Directions indexes Direction items, which point back to a Directions.
 * Strings cross as BSTR, object arguments as VARIANT, and interface results as wrapped COM
 * interface pointers.
 */
namespace MapPoint {
    /// <summary>
    /// No InterfaceType attribute is given, so the import is dual by default and the runtime lays
    /// out the vtable in declaration order after the IDispatch slots. Inserting, removing or
    /// reordering members shifts every later slot, and early-bound calls then reach the wrong
    /// server method. The GUID is what the wrapper asks the server for when it queries for this
    /// interface. Deriving from IEnumerable lets foreach walk the collection through the
    /// GetEnumerator declared below.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("CE5B074B-6D34-4DE1-9C7F-5562F33899BE")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface DataSets : System.Collections.IEnumerable {
        
        /// <summary>
        /// Only a getter is declared, so assigning to it does not compile. The same DispId appears
        /// on the property and on its accessor, and the same number is reused for Application in
        /// Direction and Directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        Application Application {
            // InternalCall means there is no IL body: the runtime routes the call to the COM
            // object. Because of the Interface return marshalling, the server's pointer comes back
            // as a wrapper object rather than boxed in a VARIANT.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663313)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Typed as Map here, unlike Directions.Parent, which is untyped. The DispId matches the
        /// Parent members of the other interfaces.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        Map Parent {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(-803)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Each read is a separate call to the server. Nothing is cached on the managed side, so a
        /// loop bound read once can go stale if the server's collection changes during the loop.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663321)]
        int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663321)]
            get;
        }
        
        /// <summary>
        /// DispId 0 makes this the default member for late-bound callers. Index is marshalled as a
        /// VARIANT, so the boxed value keeps its type, for example an int or a string, and the
        /// server decides how to resolve it. Any key it rejects comes back as an exception from the
        /// call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        DataSet this[[System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index] { 
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// DispId -4 is the standard COM identifier for a collection enumerator. The custom
        /// marshaler wraps the IEnumVARIANT the server returns as a managed IEnumerator so foreach
        /// works. The new keyword hides IEnumerable.GetEnumerator so this attributed declaration is
        /// the one bound. The two string pieces concatenate into one assembly-qualified type name,
        /// and changing them stops the marshaler from loading.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Custo" +
            "mMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Hidden in the type library. It takes only a parent window handle, passed as a 32-bit
        /// int, and the declared 0 is sent when the caller omits it. ShowImportWizard below has the
        /// same kind of call with a moniker, delimiter and flags added.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(100795137)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        DataSet ShowImportWizard80([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0);
        
        /// <summary>
        /// Same shape and defaults as ShowImportWizard80 but with its own DispId. Swapping the two
        /// declarations would swap their vtable slots.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(100795138)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        DataSet ShowLinkWizard80([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0);
        
        /// <summary>
        /// DataSourceMoniker is required and goes as a BSTR. ArrayOfFields is Optional with no
        /// default, so a C# caller that omits it sends Type.Missing, which the server receives as a
        /// missing VARIANT, not as null. Country, Delimiter and ImportFlags fall back to the
        /// declared defaults. To set Country without fields, pass it as a named argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795139)]
        DataSet ImportData([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ArrayOfFields, [System.Runtime.InteropServices.InAttribute()] GeoCountry Country = GeoCountry.geoCountryDefault, [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);
        
        /// <summary>
        /// Handles parameters as ImportData does, plus a PrimaryKeyField VARIANT that has no
        /// default and no Optional flag, so every call has to supply it before the optional field
        /// array.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795140)]
        DataSet LinkData([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object PrimaryKeyField, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ArrayOfFields, [System.Runtime.InteropServices.InAttribute()] GeoCountry Country = GeoCountry.geoCountryDefault, [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);

        /// <summary>
        /// A failing HRESULT from the server is turned by the runtime into an exception, usually a
        /// COMException, rather than a return value. The same holds for every member here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100795410)]
        void ZoomTo();

        /// <summary>
        /// Country is the only parameter. Omitting it sends geoCountryDefault, a value baked into
        /// the caller's call site when it is compiled.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795141)]
        DataSet GetDemographics([System.Runtime.InteropServices.InAttribute()] GeoCountry Country = GeoCountry.geoCountryDefault);

        /// <summary>
        /// Every parameter has a default, so a bare call compiles. C# copies default values into
        /// each call site, so changing a default here reaches existing callers only after they are
        /// recompiled.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795142)]
        DataSet ShowImportWizard([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker = "", [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);

        /// <summary>
        /// Same parameter list and defaults as ShowImportWizard under a different DispId. Switching
        /// between the two calls needs only the method name changed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795147)]
        DataSet ShowImportTerritoriesWizard([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker = "", [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);

        /// <summary>
        /// Parameters match ShowImportWizard exactly, so the same call-site default rules apply.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795143)]
        DataSet ShowLinkWizard([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker = "", [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);

        /// <summary>
        /// Parameter list identical to ShowLinkWizard. Only the DispId and vtable position tell
        /// them apart.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795148)]
        DataSet ShowLinkTerritoriesWizard([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker = "", [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);
        
        /// <summary>
        /// Returns a DataMap rather than a DataSet. Leaving DataSetToUse at null sends a null
        /// interface pointer to the server, and StartPage defaults to geoMapTypePage.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795144)]
        DataMap ShowDataMappingWizard([System.Runtime.InteropServices.InAttribute()] int HWndParent = 0, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] DataSet DataSetToUse = null, [System.Runtime.InteropServices.InAttribute()] GeoDataMappingPage StartPage = GeoDataMappingPage.geoMapTypePage);
        
        /// <summary>
        /// Same signature and optional-argument handling as ImportData, including Type.Missing for
        /// an omitted ArrayOfFields.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795145)]
        DataSet ImportTerritories([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ArrayOfFields, [System.Runtime.InteropServices.InAttribute()] GeoCountry Country = GeoCountry.geoCountryDefault, [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);

        /// <summary>
        /// Mirrors LinkData. PrimaryKeyField is required and ArrayOfFields is optional.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795146)]
        DataSet LinkTerritories([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceMoniker, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object PrimaryKeyField, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ArrayOfFields, [System.Runtime.InteropServices.InAttribute()] GeoCountry Country = GeoCountry.geoCountryDefault, [System.Runtime.InteropServices.InAttribute()] GeoDelimiter Delimiter = GeoDelimiter.geoDelimiterDefault, [System.Runtime.InteropServices.InAttribute()] int ImportFlags = 0);
        
        /// <summary>
        /// Name is the only parameter and has no default, so a caller always provides it. It is
        /// sent as a BSTR and the new set comes back as a DataSet wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100795149)]
        DataSet AddPushpinSet([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
    }

    /// <summary>
    /// The values are neither contiguous nor in declaration order: adSmallInt is 2 while adTinyInt,
    /// declared before it, is 16. The server reads the raw number, so each value has to stay
    /// exactly as written. Only adInteger, adCurrency, adDecimal and adBSTR lack the hidden flag,
    /// so these four are the members type-library browsers list.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0000051F-0000-0010-8000-00AA006D2EA4")]
    public enum DataTypeEnum {
        /// <summary>
        /// Being 0, adEmpty is what default(DataTypeEnum) and an uninitialised field of this type
        /// hold.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adEmpty = 0,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adTinyInt = 16,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adSmallInt = 2,
        /// <summary>
        /// No hidden flag, so this member is visible in the type library.
        /// </summary>
        adInteger = 3,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adBigInt = 20,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adUnsignedTinyInt = 17,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adUnsignedSmallInt = 18,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adUnsignedInt = 19,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adUnsignedBigInt = 21,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adSingle = 4,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adDouble = 5,
        /// <summary>
        /// Visible in the type library, like adDecimal on the next line.
        /// </summary>
        adCurrency = 6,
        adDecimal = 14,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adNumeric = 131,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adBoolean = 11,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adError = 10,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adUserDefined = 132,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adVariant = 12,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adIDispatch = 9,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adIUnknown = 13,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adGUID = 72,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adDate = 7,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adDBDate = 133,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adDBTime = 134,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adDBTimeStamp = 135,
        /// <summary>
        /// Declared late but valued 8. Declaration order has no effect on explicit values, so
        /// moving members is harmless while renumbering them is not.
        /// </summary>
        adBSTR = 8,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adChar = 129,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adVarChar = 200,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adLongVarChar = 201,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adWChar = 130,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adVarWChar = 202,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adLongVarWChar = 203,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adBinary = 128,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adVarBinary = 204,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adLongVarBinary = 205,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adChapter = 136,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adFileTime = 64,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adDBFileTime = 137,
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adPropVariant = 138,
        /// <summary>
        /// The last member carries no bearing on the others. The trailing comma is allowed by C#
        /// and adds nothing.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibVarAttribute(System.Runtime.InteropServices.TypeLibVarFlags.FHidden)]
        adVarNumeric = 139,
    }

    /// <summary>
    /// DefaultMemberAttribute names Instruction, which also carries DispId 0. Reflection-based and
    /// late-bound default access therefore both land on Instruction. Unlike the two collections,
    /// this interface does not derive from IEnumerable.
    /// </summary>
    [System.Reflection.DefaultMemberAttribute("Instruction")]
    [System.Runtime.InteropServices.GuidAttribute("C49898CB-A475-4E87-9822-57FC1729C6D8")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Direction {
        
        /// <summary>
        /// Same DispId as Application on the collection interfaces, so late-bound code can read it
        /// uniformly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        Application Application {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663313)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Returns a Directions, as the Directions property below also does, but under a different
        /// DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        Directions Parent {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(-803)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Sent back as a BSTR and surfaced as a managed string. DispId 0 makes it the value a
        /// late-bound caller gets when it reads the object itself.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        string Instruction {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// A read-only int from the server. The managed side does no range checking on it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663326)]
        int Index {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663326)]
            get;
        }
        
        /// <summary>
        /// A null interface pointer from the server arrives as null, so callers check before
        /// dereferencing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100670215)]
        Waypoint Waypoint {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100670215)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// The enum comes across as its underlying integer without validation. A number the enum
        /// does not name still arrives and compares unequal to every named member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100665089)]
        GeoDirectionType Type {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100665089)]
            get;
        }
        
        /// <summary>
        /// Read-only, with its own DispId distinct from Parent's.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100670210)]
        Directions Directions {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100670210)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Another BSTR-backed string, read-only like every other member on this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100670211)]
        string Toward {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100670211)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Handled like Type: the integer is cast to GeoDirectionAction without any check that it
        /// names a member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100670212)]
        GeoDirectionAction Action {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100670212)]
            get;
        }
        
        /// <summary>
        /// A plain double with no unit attached. The managed side neither converts nor validates
        /// it, and the same holds for ElapsedDistance.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100665860)]
        double Distance {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100665860)]
            get;
        }
        
        /// <summary>
        /// The COM DATE value is converted by default marshalling into a System.DateTime, with no
        /// time-zone information attached.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100670213)]
        System.DateTime StartTime {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100670213)]
            get;
        }
        
        /// <summary>
        /// Another unconverted double read from the server.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100670214)]
        double ElapsedDistance {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100670214)]
            get;
        }
        
        /// <summary>
        /// The Distance argument is passed through as a double. It shares its DispId with
        /// Directions.FindNearby.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100794395)]
        FindResults FindNearby([System.Runtime.InteropServices.InAttribute()] double Distance);
        
        /// <summary>
        /// From is passed as an interface pointer. A null reference crosses as a null pointer, and
        /// the server's response to that surfaces as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100794397)]
        double DistanceTo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Location From);
        
        /// <summary>
        /// Same DispId as the Location property on Directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663318)]
        Location Location {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663318)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Takes no arguments and returns nothing. Any effect happens entirely on the server.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100794399)]
        void Select();
    }

    /// <summary>
    /// Dual and imported like DataSets, so declaration order fixes the vtable here too. Several
    /// DispIds are shared with Direction: FindNearby, DistanceTo and Location.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("9EE7CB66-2A15-4CFF-9DEC-A9D162DCD38D")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Directions : System.Collections.IEnumerable {
        
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        Application Application {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663313)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Marshalled as a raw IDispatch and typed object. Callers cast it to an imported interface
        /// or use it late-bound. A cast makes the wrapper query the server and throws
        /// InvalidCastException if the interface is not supported.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        object Parent {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(-803)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
        
        /// <summary>
        /// Like DataSets.Count, a fresh server call on every read.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663321)]
        int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663321)]
            get;
        }
        
        /// <summary>
        /// Same enumerator pattern as DataSets. The FHidden flag keeps it out of browsers but not
        /// out of foreach.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Custo" +
            "mMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Same VARIANT index handling as the DataSets indexer, but each item comes back as a
        /// Direction wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        Direction this[[System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index] { 
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// The only settable property in this file. The getter and setter share one DispId, which
        /// late-bound callers use for both the property get and the property put.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100669953)]
        GeoTriState Expanded {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100669953)]
            get;
            // The assigned value is sent to the server and nothing is read back, so a later get
            // returns whatever the server actually stored.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100669953)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// Same signature and DispId as Direction.FindNearby.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(100794395)]
        FindResults FindNearby([System.Runtime.InteropServices.InAttribute()] double Distance);
        
        /// <summary>
        /// Same signature and DispId as Direction.DistanceTo.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100794397)]
        double DistanceTo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Location From);
        
        /// <summary>
        /// Read-only and returned as an interface wrapper. The DispId matches Direction.Location.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663318)]
        Location Location {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(100663318)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
    }
}
