namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // The six interfaces below are named by the code but their type library entries are not in
    // it: they stay empty, with no interface id of their own.
    public interface Field
    {
    }

    public interface Fields
    {
    }

    public interface FindResults
    {
    }

    public interface DriverProfile
    {
    }

    public interface FillFormat
    {
    }

    public interface GPSNavigation
    {
    }

    /// <summary>
    /// Managed event view of the control's source interface; the event provider class implements
    /// it. Not a COM interface, so it carries no Guid.
    /// </summary>
    [ComEventInterface(typeof(_IMappointCtrlEvents), typeof(_IMappointCtrlEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _IMappointCtrlEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface of the map control: same IID as its default interface IMappointCtrl.
    /// </summary>
    [ComImport, Guid("65DEDD2D-938D-4083-80B5-9491B073B7AE"), CoClass(typeof(MappointControlClass))]
    public interface MappointControl : IMappointCtrl, _IMappointCtrlEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface of the utilities object: same IID as its default interface
    /// _MapPointUtilities.
    /// </summary>
    [ComImport, Guid("33A1C7CE-9E37-4A11-8213-0413A20C66BA"), CoClass(typeof(MapPointUtilitiesClass))]
    public interface MapPointUtilities : _MapPointUtilities
    {
    }

    /// <summary>
    /// Values from the type library; only the members named by parameter defaults are declared.
    /// </summary>
    public enum GeoCountry
    {
        geoCountryDefault = 0,
    }

    public enum GeoDataMapType
    {
        geoDataMapTypeDefault = -1,
    }

    public enum GeoCombineDataBy
    {
        geoCombineByDefault = -1,
    }

    public enum GeoDataRangeType
    {
        geoRangeTypeDefault = -1,
    }

    public enum GeoDataRangeOrder
    {
        geoRangeOrderDefault = -1,
    }

    public enum GeoDataMappingPage
    {
        geoMapTypePage = 0,
    }

    public enum GeoDataSetHowCreated
    {
    }

    public enum GeoAutoShapeType
    {
    }

    public enum GeoBalloonState
    {
    }
}
