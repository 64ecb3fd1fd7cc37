using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapPoint
{
    // Summary:
    //     Specifies the behavior when a user clicks a hyperlink on the map.
    public enum GeoDataSetHyperlinkType
    {
        // Summary:
        //     No link.
        geoHyperlinkNone = 0,
        //
        // Summary:
        //     The value of the notes field is a URL.
        geoHyperlinkNotes = 1,
        //
        // Summary:
        //     A named field contains the URL.
        geoHyperlinkField = 2,
        //
        // Summary:
        //     The value for this property is a string which represents a formula for obtaining
        //     a URL.
        geoHyperlinkCalculated = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify field-delimiter characters.
    public enum GeoDelimiter
    {
        // Summary:
        //     The application selects the default delimiter based on the locale of the file's
        //     origin (e.g., comma for U.S. files).
        geoDelimiterDefault = 0,
        //
        // Summary:
        //     Indicates that tab characters separate the columns.
        geoDelimiterTab = 9,
        //
        // Summary:
        //     A semicolon character is used as a delimiter.
        geoDelimiterSemicolon = 59,
        //
        // Summary:
        //     A comma character is used as a delimiter.
        geoDelimiterComma = 44,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the direction action type.
    public enum GeoDirectionAction
    {
        // Summary:
        //     Unknown action.
        geoActionOther = 0,
        //
        // Summary:
        //     Depart direction action.
        geoActionDepart = 1,
        //
        // Summary:
        //     Arrive direction action.
        geoActionArrive = 2,
        //
        // Summary:
        //     Turn left direction action.
        geoActionTurnLeft = 3,
        //
        // Summary:
        //     Turn right direction action.
        geoActionTurnRight = 4,
        //
        // Summary:
        //     Bear left direction action.
        geoActionBearLeft = 5,
        //
        // Summary:
        //     Bear right direction action.
        geoActionBearRight = 6,
        //
        // Summary:
        //     Merge direction action.
        geoActionMerge = 7,
        //
        // Summary:
        //     Continue direction action.
        geoActionContinue = 8,
        //
        // Summary:
        //     Cross border direction action.
        geoActionCrossBorder = 9,
        //
        // Summary:
        //     Turn back action.
        geoActionTurnBack = 10,
        //
        // Summary:
        //     Roundabout direction action.
        geoActionRoundabout = 11,
        //
        // Summary:
        //     Construction delay direction action.
        geoActionConstructionDelay = 12,
        //
        // Summary:
        //     Construction stop direction action.
        geoActionConstructionStop = 13,
        //
        // Summary:
        //     Name change direction action.
        geoActionNameChange = 14,
        //
        // Summary:
        //     Left then left direction action.
        geoActionLeftLeft = 15,
        //
        // Summary:
        //     Left then right direction action.
        geoActionLeftRight = 16,
        //
        // Summary:
        //     Right then left direction action.
        geoActionRightLeft = 17,
        //
        // Summary:
        //     Right then right direction action.
        geoActionRightRight = 18,
        //
        // Summary:
        //     Take ramp direction action.
        geoActionTakeRamp = 19,
        //
        // Summary:
        //     Take ramp left direction action.
        geoActionTakeRampLeft = 20,
        //
        // Summary:
        //     Take ramp right direction action.
        geoActionTakeRampRight = 21,
        //
        // Summary:
        //     Keep straight direction action.
        geoActionKeepStraight = 22,
        //
        // Summary:
        //     Keep left direction action.
        geoActionKeepLeft = 23,
        //
        // Summary:
        //     Keep right direction action.
        geoActionKeepRight = 24,
        //
        // Summary:
        //     Keep straight same direction action.
        geoActionKeepStraightSame = 25,
        //
        // Summary:
        //     Keep left same direction action.
        geoActionKeepLeftSame = 26,
        //
        // Summary:
        //     Keep right same direction action.
        geoActionKeepRightSame = 27,
        //
        // Summary:
        //     Turn left same direction action.
        geoActionTurnLeftSame = 28,
        //
        // Summary:
        //     Turn right same direction action.
        geoActionTurnRightSame = 29,
    }
}
namespace MapPoint
{
    // Summary:
    //     Indicates the direction type action.
    public enum GeoDirectionType
    {
        // Summary:
        //     Other type of direction.
        geoDirectionOther = 0,
        //
        // Summary:
        //     Driving instruction.
        geoDirectionDriving = 1,
        //
        // Summary:
        //     Border crossing instruction.
        geoDirectionBorder = 2,
        //
        // Summary:
        //     Start of day instruction.
        geoDirectionStartOfDay = 3,
        //
        // Summary:
        //     End of day instruction.
        geoDirectionEndOfDay = 4,
        //
        // Summary:
        //     Fuel stop instruction.
        geoDirectionFuel = 5,
        //
        // Summary:
        //     Construction instruction.
        geoDirectionConstruction = 6,
        //
        // Summary:
        //     Rest break instruction.
        geoDirectionRestBreak = 7,
        //
        // Summary:
        //     Warning instruction.
        geoDirectionWarning = 8,
        //
        // Summary:
        //     Waypoint instruction.
        geoDirectionWaypoint = 9,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the drag behavior of the map object.
    public enum GeoDragBehavior
    {
        // Summary:
        //     Use map's default.
        geoDragNone = 0,
        //
        // Summary:
        //     Panning tool.
        geoDragHand = 1,
        //
        // Summary:
        //     Draws a Zoom box.
        geoDragBox = 2,
        //
        // Summary:
        //     Uses a user-defined tool to drag. The mouse events are sent to the user control
        //     (and not the MapPoint map) for handling.
        geoDragOther = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the cost units to use when calculating driving costs.
    public enum GeoDrivingCostUnits
    {
        // Summary:
        //     Driving costs are based on distance.
        geoCostBasedOnDistance = 0,
        //
        // Summary:
        //     Driving costs are based on liters of fuel.
        geoCostBasedOnLiters = 1,
        //
        // Summary:
        //     Driving costs are based on U.S. gallons of fuel.
        geoCostBasedOnUSGallons = 2,
        //
        // Summary:
        //     Driving costs are based on U.K. gallons of fuel.
        geoCostBasedOnUKGallons = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants that can be used to set field heading
    //     types.
    public enum GeoFieldType
    {
        // Summary:
        //     Skip the field.
        geoFieldSkipped = 0,
        //
        // Summary:
        //     The field contains the name of the location. For example, the name of a favorite
        //     restaurant.
        geoFieldName = 1,
        //
        // Summary:
        //     The field contains an alternate value for the Name field. For example, some
        //     restaurants have a nickname they use.
        geoFieldName2 = 2,
        //
        // Summary:
        //     The field contains address details for the location.
        geoFieldAddress1 = 3,
        //
        // Summary:
        //     The field contains address details for the location.
        geoFieldAddress2 = 4,
        //
        // Summary:
        //     The field contains address details for the location.
        geoFieldAddress3 = 5,
        //
        // Summary:
        //     The name of the city for this location.
        geoFieldCity = 6,
        //
        // Summary:
        //     A geographic "city" that explicitly separates a locale into a specific jurisdiction.
        geoFieldOtherCity = 7,
        //
        // Summary:
        //     The region value that denotes the subminor administrative region, such as counties
        //     in the U.S. or provinces in Canada.
        geoFieldRegion3 = 8,
        //
        // Summary:
        //     The region value that denotes the minor administrative region, such as state
        //     in the U.S. or provinces in Canada.
        geoFieldRegion2 = 9,
        //
        // Summary:
        //     The region value that denotes the major administrative region, such as country.
        geoFieldRegion1 = 10,
        //
        // Summary:
        //     The postal code defined by the country, such as ZIP Code in the U.S.
        geoFieldPostal1 = 11,
        //
        // Summary:
        //     The extended portion of the Postal1 code, such as the zip+4 in the U.S.
        geoFieldPostal2 = 12,
        //
        // Summary:
        //     The delivery code of the postal address, such as the delivery code used for
        //     sorting in the U.S.
        geoFieldPostal3 = 13,
        //
        // Summary:
        //     A country-specific, non-delimited concatenation of the Postal1 and Postal3 strings.
        geoFieldPostal4 = 14,
        //
        // Summary:
        //     The field contains the location's country name.
        geoFieldCountry = 15,
        //
        // Summary:
        //     A government-defined string used for census purposes. This value is used as
        //     the basis of many data layer matching cascades (e.g., the ZCTA5 in the U.S).
        geoFieldCensus1 = 16,
        //
        // Summary:
        //     A country-defined census value. In the U.S., this is used for census block
        //     group, in Canada this is used for boundary file matching, and in the United
        //     Kingdom, this field defines the super output area (small map area) value (e.g.,
        //     the census tract in the U.S).
        geoFieldCensus2 = 17,
        //
        // Summary:
        //     Uses Ordnance Survey (OS) grid references. Valid in the United Kingdom only.
        geoFieldOSGridRef = 19,
        //
        // Summary:
        //     The field contains latitude details.
        geoFieldLatitude = 20,
        //
        // Summary:
        //     The field contains longitude details.
        geoFieldLongitude = 21,
        //
        // Summary:
        //     The field contains information about the location, such as phone number or
        //     owner.
        geoFieldInformation = 22,
        //
        // Summary:
        //     The field contains metadata.
        geoFieldData = 23,
        //
        // Summary:
        //     A territory value. Currently territory boundaries in the United Kingdom.
        geoFieldTerritory = 25,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the results of a search.
    public enum GeoFindResultsQuality
    {
        // Summary:
        //     All the results found were valid and reliable.
        geoAllResultsValid = 0,
        //
        // Summary:
        //     The first result is reliable. Other records returned may not match the first
        //     result as well.
        geoFirstResultGood = 1,
        //
        // Summary:
        //     The information in the input string could not clearly match one result.
        geoAmbiguousResults = 2,
        //
        // Summary:
        //     The input string did not match any reliable results found.
        geoNoGoodResult = 3,
        //
        // Summary:
        //     Didn't find any results that met your criteria.
        geoNoResults = 4,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants that specify the state of the MapPoint
    //     object's FindDefaultResults property after a search is performed.
    public enum GeoFindState
    {
        // Summary:
        //     Reflects the state of the most recent search.
        geoFindDefault = 0,
        //
        // Summary:
        //     Finds addresses.
        geoFindAddress = 1,
        //
        // Summary:
        //     Search for geographic places.
        geoFindPlace = 2,
        //
        // Summary:
        //     Find specific latitude/longitude.
        geoFindLatLong = 3,
        //
        // Summary:
        //     Valid only in the United Kingdom.
        geoFindOSGrid = 4,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify units of measure for fuel
    //     consumption.
    public enum GeoFuelConsumptionUnits
    {
        // Summary:
        //     Liters per 100 kilometers units of consumption.
        geoLitersPer100Kilometers = 1,
        //
        // Summary:
        //     Liters per 10 kilometers units of consumption.
        geoLitersPer10Kilometers = 2,
        //
        // Summary:
        //     Miles per gallon based on United States gallon values.
        geoMilesPerGallonUS = 3,
        //
        // Summary:
        //     Miles per gallon based on United Kingdom gallon values.
        geoMilesPerGallonUK = 4,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies flags used with geoImportFromMdb and geoImportFromXls methods.
    public abstract class GeoImportFlags
    {
        // Summary:
        //     The first row in the range contains field headings.
        public const int geoImportFirstRowIsHeadings = 0;
        //
        // Summary:
        //     The first row does not contain field headings. Instead, the default headings
        //     are used.
        public const int geoImportFirstRowNotHeadings = 1;
        //
        // Summary:
        //     The source is an Excel file that used "A1 style" references (column letters
        //     and row numbers).
        public const int geoImportExcelA1 = 0;
        //
        // Summary:
        //     The source is an Excel file that used "R1C1 style" references (columns and
        //     rows indicated in numbers).
        public const int geoImportExcelR1C1 = 2;
        //
        // Summary:
        //     Access table scheme.
        public const int geoImportAccessTable = 0;
        //
        // Summary:
        //     Access query scheme.
        public const int geoImportAccessQuery = 4;
        //
        // Summary:
        //     Uses named worksheets.
        public const int geoImportExcelSheet = 0;
        //
        // Summary:
        //     Uses named ranges.
        public const int geoImportExcelNamedRange = 4;
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the level of detail of the roads and labels for map styles.
    public enum GeoMapDetail
    {
        // Summary:
        //     Displays a moderate level of detail.
        geoDefault = 1,
        //
        // Summary:
        //     Displays maximum level of detail.
        geoMoreDetail = 2,
        //
        // Summary:
        //     Never displays the roads and labels.
        geoNeverDisplay = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Define the point font size.
    public enum GeoMapFont
    {
        // Summary:
        //     Largest size font.
        geoMapFontLargest = 0,
        //
        // Summary:
        //     Larger size font.
        geoMapFontLarger = 1,
        //
        // Summary:
        //     Medium size font.
        geoMapFontMedium = 2,
        //
        // Summary:
        //     Smaller size font.
        geoMapFontSmaller = 3,
        //
        // Summary:
        //     Smallest size font.
        geoMapFontSmallest = 4,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the what type projection is utilized when zoomed out.
    public enum GeoMapProjection
    {
        // Summary:
        //     Displays a map in a globe view when zoomed out.
        geoGlobeViewWhenZoomedOut = 0,
        //
        // Summary:
        //     Displays a map as a flat view when zoomed out.
        geoFlatViewWhenZoomedOut = 1,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies a region that is divided from the universal map.
    public enum GeoMapRegion
    {
        // Summary:
        //     North American region which consists of Canada, the United States and Mexico.
        geoMapNorthAmerica = 1,
        //
        // Summary:
        //     European region which consists of these countries/regions: Belgium, Denmark,
        //     France, Germany, Guernsey, Isle of Man, Italy, Jersey, Netherlands, Norway,
        //     Spain, Sweden, Switzerland and the United Kingdom.
        geoMapEurope = 2,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the map style.
    public enum GeoMapStyle
    {
        // Summary:
        //     geoMapStyleRoad
        geoMapStyleRoad = 0,
        //
        // Summary:
        //     geoMapStyleRoadData
        geoMapStyleRoadData = 1,
        //
        // Summary:
        //     geoMapStyleData
        geoMapStyleData = 2,
        //
        // Summary:
        //     geoMapStyleTerrain
        geoMapStyleTerrain = 3,
        //
        // Summary:
        //     geoMapStylePolitical
        geoMapStylePolitical = 4,
        //
        // Summary:
        //     geoMapStyleNight
        geoMapStyleNight = 5,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify matching methods.
    public enum GeoMatchingMethod
    {
        // Summary:
        //     The record not specified.
        geoByNone = 1,
        //
        // Summary:
        //     Manually specified.
        geoByHand = 2,
        //
        // Summary:
        //     Found using the Find Address.
        geoByFindAddress = 3,
        //
        // Summary:
        //     Valid in the United Kingdom only. Matched by the territory name.
        geoByTerritory = 4,
        //
        // Summary:
        //     Valid for all records. Matched using latitude/longitude addresses.
        geoByLatLong = 5,
        //
        // Summary:
        //     Valid in the United Kingdom only. Matched by the Ordnance Survey (OS) grid
        //     references.
        geoByOSGridRef = 6,
        //
        // Summary:
        //     Matched using a street address.
        geoByStreetAddress = 7,
        //
        // Summary:
        //     Matched using the city name.
        geoByCity = 8,
        //
        // Summary:
        //     Matched using the country/region value in the Census1 field.
        geoByCensus1 = 9,
        //
        // Summary:
        //     Matched using country/region value in the Census2 field.
        geoByCensus2 = 10,
        //
        // Summary:
        //     Matched using the country/region value in the Postal1 field.
        geoByPostal1 = 12,
        //
        // Summary:
        //     Matched using the country/region value in the Postal2 field.
        geoByPostal2 = 13,
        //
        // Summary:
        //     Matched using the country/region value in the Postal3 field.
        geoByPostal3 = 14,
        //
        // Summary:
        //     Matched using the country/region value in the Postal4 field.
        geoByPostal4 = 15,
        //
        // Summary:
        //     Matched using the county name.
        geoByRegion3 = 16,
        //
        // Summary:
        //     Matched using the state name.
        geoByRegion2 = 17,
        //
        // Summary:
        //     Matched using the province name.
        geoByRegion1 = 18,
        //
        // Summary:
        //     Matched using the country/region name.
        geoByCountry = 19,
        //
        // Summary:
        //     An other value that might exist.
        geoByOtherCity = 20,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify which mouse button was
    //     used to perform an operation.
    public abstract class GeoMouseButtonConstants
    {
        // Summary:
        //     The left mouse button was pressed.
        public const int geoLeftButton = 1;
        //
        // Summary:
        //     The right mouse button was pressed.
        public const int geoRightButton = 2;
        //
        // Summary:
        //     The middle mouse button was pressed.
        public const int geoMiddleButton = 4;
        //
        // Summary:
        //     The X1 mouse button was pressed.
        public const int geoXButton1 = 8;
        //
        // Summary:
        //     The X2 mouse button was pressed.
        public const int geoXButton2 = 16;
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify a command to move a selected
    //     driving route earlier or later in the list of alternative or candidate routes.
    public enum GeoOrderCmd
    {
        // Summary:
        //     Moves the driving route to the top of the alternates list.
        geoMoveToTop = 0,
        //
        // Summary:
        //     Moves the driving route to the bottom of the alternates list.
        geoMoveToBottom = 1,
        //
        // Summary:
        //     Moves the driving route up within the alternates list.
        geoMoveUp = 2,
        //
        // Summary:
        //     Moves the driving route down within the alternates list.
        geoMoveDown = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines the page break frequency.
    public enum GeoPageBreakFrequency
    {
        // Summary:
        //     The minimum number of pages.
        geoPageBreakMinimum = 1,
        //
        // Summary:
        //     Printer's choice of more breaks for text direction.
        geoPageBreakMore = 2,
        //
        // Summary:
        //     Stop using printer breaks.
        geoPageBreakStop = 3,
        //
        // Summary:
        //     Page break by day.
        geoPageBreakDay = 4,
        //
        // Summary:
        //     Page break by distance.
        geoPageBreakDistance = 5,
        //
        // Summary:
        //     Page break by time.
        geoPageBreakTime = 6,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies a command to pan the map in the direction indicated. Panning does
    //     not change the map's scale — the map visually slides sideways or up/down.
    //     This command is useful for building navigation controls with arrow buttons
    //     for example.
    public enum GeoPanCmd
    {
        // Summary:
        //     SouthWest direction from the starting point.
        geoSouthWest = 1,
        //
        // Summary:
        //     South direction from the starting point.
        geoSouth = 2,
        //
        // Summary:
        //     SouthEast direction from the starting point.
        geoSouthEast = 3,
        //
        // Summary:
        //     West direction from the starting point.
        geoWest = 4,
        //
        // Summary:
        //     East direction from the starting point.
        geoEast = 6,
        //
        // Summary:
        //     NorthWest direction from the starting point.
        geoNorthWest = 7,
        //
        // Summary:
        //     North direction from the starting point.
        geoNorth = 8,
        //
        // Summary:
        //     NorthEast direction from the starting point.
        geoNorthEast = 9,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies the panes that can be displayed in MapPoint.
    public enum GeoPaneState
    {
        // Summary:
        //     Legend pane.
        geoPaneLegend = 0,
        //
        // Summary:
        //     Driving route pane.
        geoPaneRoutePlanner = 1,
        //
        // Summary:
        //     Nearby places pane.
        geoPaneNearbyPlaces = 2,
        /// <summary>
        /// The numbers in this enum are passed across COM as plain integers, so each constant must
        /// keep exactly the value shown here; renumbering any of them would select a different pane
        /// on the other side without any compile-time error. geoPaneNone is 3, which sits between
        /// the pane values 0 to 2 and 4 to 8 rather than at either end. Code must therefore not
        /// treat "value less than geoPaneNone" or "value greater than geoPaneNone" as a test for
        /// whether a real pane is meant.
        /// </summary>
        geoPaneNone = 3,
        /// <summary>
        /// The values from 4 onward are not declared in numeric order: 4, 7, 6, 8 and then 5. Only
        /// the assigned numbers matter, so the declarations can be reordered freely as long as
        /// every value stays unchanged. The full set covers 0 through 8 with no gaps and no
        /// duplicates.
        /// </summary>
        geoPaneTerritory = 4,
        /// <summary>
        /// This value is 7 even though it is declared before the 6 below it. A new member must not
        /// reuse 7 or any other number already in the range 0 to 8. If it did, two names would map
        /// to the same pane, and Enum.GetName or ToString would return only one of them.
        /// </summary>
        geoPaneCoupons = 7,
        /// <summary>
        /// This value is 6, declared after the 7 above it. Code that casts an int to GeoPaneState,
        /// or loops over Enum.GetValues, receives the members sorted by value, not in the order
        /// they are declared here.
        /// </summary>
        geoPaneGPS = 6,
        /// <summary>
        /// This value is 8, the highest in the enum. A range check such as "value &lt;=
        /// geoPaneMapSettings" would cover every member only while no larger value is added.
        /// </summary>
        geoPaneMapSettings = 8,
        /// <summary>
        /// This value is 5, declared last although it fills the gap between 4 and 6. It is needed
        /// for 0 through 8 to form a contiguous range; removing it or changing its number would
        /// leave a hole that integer range checks would not notice.
        /// </summary>
        geoPaneSearchResults = 5,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants that can be used to set the default paper
    //     size for printing.
    public enum GeoPaperSize
    {
        // Summary:
        //     10x14 sheet.
        geoPaper10x14 = 16,
        //
        // Summary:
        //     11x17 sheet.
        geoPaper11x17 = 17,
        //
        // Summary:
        //     A3 sheet (297 x 420 mm).
        geoPaperA3 = 8,
        //
        // Summary:
        //     A4 sheet (210 x 297 mm).
        geoPaperA4 = 9,
        //
        // Summary:
        //     A4 small sheet (210 x 297 mm).
        geoPaperA4Small = 10,
        //
        // Summary:
        //     A5 sheet (148 x 210 mm).
        geoPaperA5 = 11,
        //
        // Summary:
        //     B4 sheet (250 x 354 mm).
        geoPaperB4 = 12,
        //
        // Summary:
        //     B5 sheet (182 x 257 mm).
        geoPaperB5 = 13,
        //
        // Summary:
        //     C sheet, 17x22 inches.
        geoPaperCSheet = 24,
        //
        // Summary:
        //     D sheet, 22 x 34 inches.
        geoPaperDSheet = 25,
        //
        // Summary:
        //     Envelope, 3.875 x 8.875.
        geoPaperEnvelope9 = 19,
        //
        // Summary:
        //     Envelope, 4 1/8 x 9 1/2.
        geoPaperEnvelope10 = 20,
        //
        // Summary:
        //     Envelope, 5 3/4 x 10 3/8.
        geoPaperEnvelope11 = 21,
        //
        // Summary:
        //     Envelope, 5 3/4 x 11.
        geoPaperEnvelope12 = 22,
        //
        // Summary:
        //     Envelope, 7 3/4 x 10 3/8.
        geoPaperEnvelope14 = 23,
        //
        // Summary:
        //     Envelope B4 (250 x 353 mm).
        geoPaperEnvelopeB4 = 33,
        //
        // Summary:
        //     Envelope B5 (176 x 250 mm).
        geoPaperEnvelopeB5 = 34,
        //
        // Summary:
        //     Envelope B6 (176 x 125 mm).
        geoPaperEnvelopeB6 = 35,
        //
        // Summary:
        //     Envelope C3 (324 x 458 mm).
        geoPaperEnvelopeC3 = 29,
        //
        // Summary:
        //     Envelope C4 (229 x 324 mm).
        geoPaperEnvelopeC4 = 30,
        //
        // Summary:
        //     Envelope C5 (162 x 229 mm).
        geoPaperEnvelopeC5 = 28,
        //
        // Summary:
        //     Envelope C6 (114 x 162 mm).
        geoPaperEnvelopeC6 = 31,
        //
        // Summary:
        //     Envelope C65 (114 x 229 mm).
        geoPaperEnvelopeC65 = 32,
        //
        // Summary:
        //     Envelope DL (110 x 220mm).
        geoPaperEnvelopeDL = 27,
        //
        // Summary:
        //     Envelope (110 x 230 mm).
        geoPaperEnvelopeItaly = 36,
        //
        // Summary:
        //     Envelope Monarch (3.875 x 7.5 inches).
        geoPaperEnvelopeMonarch = 37,
        //
        // Summary:
        //     Envelope (3 5/8 x 6 1/2 inches).
        geoPaperEnvelopePersonal = 38,
        //
        // Summary:
        //     E sheet (34 x 44 inches).
        geoPaperESheet = 26,
        //
        // Summary:
        //     Executive sheet (7 1/4 x 10 1/2 inches).
        geoPaperExecutive = 7,
        //
        // Summary:
        //     Legal German fanfold sheet (8 1/2 x 13 inch).
        geoPaperFanfoldLglGerman = 41,
        //
        // Summary:
        //     Standard German fanfold sheet (8 1/2 x 12 inch).
        geoPaperFanfoldStdGerman = 40,
        //
        // Summary:
        //     Standard US fanfold sheet (14 7/8 x 11 inch).
        geoPaperFanfoldUS = 39,
        //
        // Summary:
        //     Folio sheet (8 1/2 x 13 inch).
        geoPaperFolio = 14,
        //
        // Summary:
        //     11 x 17 inches.
        geoPaperLedger = 4,
        //
        // Summary:
        //     8 1/2 x 14 inches.
        geoPaperLegal = 5,
        //
        // Summary:
        //     8 1/2 x 11 inches.
        geoPaperLetter = 1,
        //
        // Summary:
        //     8 1/2 x 11 inches.
        geoPaperLetterSmall = 2,
        //
        // Summary:
        //     Note sheet (8 1/2 x 11 inch).
        geoPaperNote = 18,
        //
        // Summary:
        //     Quarto sheet (215 x 275 mm).
        geoPaperQuarto = 15,
        //
        // Summary:
        //     5 1/2 x 8 1/2 inches.
        geoPaperStatement = 6,
        //
        // Summary:
        //     11 x 17 inches.
        geoPaperTabloid = 3,
        //
        // Summary:
        //     A user defined sheet size.
        geoPaperUser = 256,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify pointers for a MapPoint
    //     control.
    public enum GeoPointer
    {
        // Summary:
        //     Default pointer.
        geoPointerDefault = 0,
        //
        // Summary:
        //     Arrow pointer.
        geoPointerArrow = 1,
        //
        // Summary:
        //     Crosshair pointer.
        geoPointerCrosshair = 2,
        //
        // Summary:
        //     Ibeam pointer.
        geoPointerIbeam = 3,
        //
        // Summary:
        //     Northeast Southwest pointer.
        geoPointerSizeNESW = 6,
        //
        // Summary:
        //     North South pointer.
        geoPointerSizeNS = 7,
        //
        // Summary:
        //     Northwest Southeast pointer.
        geoPointerSizeNWSE = 8,
        //
        // Summary:
        //     West East pointer.
        geoPointerSizeWE = 9,
        //
        // Summary:
        //     Up arrow pointer.
        geoPointerUpArrow = 10,
        //
        // Summary:
        //     Hourglass pointer.
        geoPointerHourglass = 11,
        //
        // Summary:
        //     No Entry Sign pointer.
        geoPointerNoDrop = 12,
        //
        // Summary:
        //     Arrow Hourglass pointer.
        geoPointerArrowHourglass = 13,
        //
        // Summary:
        //     Pointer with a question mark.
        geoPointerArrowQuestion = 14,
        //
        // Summary:
        //     Four pointed arrow.
        geoPointerSizeAll = 15,
        //
        // Summary:
        //     A hand.
        geoPointerHand = 23,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants that specify the sections of a map to
    //     print.
    public enum GeoPrintArea
    {
        // Summary:
        //     The map only.
        geoPrintMap = 0,
        //
        // Summary:
        //     The driving directions only.
        geoPrintDirections = 1,
        //
        // Summary:
        //     The turn-by-turn directions.
        geoPrintTurnByTurn = 2,
        //
        // Summary:
        //     Two-page strip maps.
        geoPrintStripMaps = 3,
        //
        // Summary:
        //     The currently selected portion of the map. (This selection may be performed
        //     by user input or a call to AreaSelectByLatLong.)
        geoPrintSelectedArea = 4,
        //
        // Summary:
        //     The highlighted places on a map.
        geoPrintHighlightedPlaces = 5,
        //
        // Summary:
        //     The full page, which includes all driving directions as well as the map.
        geoPrintFullPage = 6,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify portrait or landscape
    //     page orientation.
    public enum GeoPrintOrientation
    {
        // Summary:
        //     Select portrait orientation.
        geoPrintPortrait = 0,
        //
        // Summary:
        //     Select landscape orientation.
        geoPrintLandscape = 1,
        //
        // Summary:
        //     Select the optimal page orientation.
        geoPrintAuto = 2,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants that describe the quality of a print job.
    public enum GeoPrintQuality
    {
        // Summary:
        //     Produce a normal print job.
        geoPrintQualityNormal = 0,
        //
        // Summary:
        //     Produce a draft print job to conserve ink.
        geoPrintQualityDraft = 1,
        //
        // Summary:
        //     Produce a high-quality print job.
        geoPrintQualityPresentation = 2,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify road types.
    public enum GeoRoadType
    {
        // Summary:
        //     A designated interstate highway. This class of road typically has multiple
        //     lanes. In some locales this includes other fast, multi-lane, limited-access
        //     highways.
        geoRoadInterstate = 1,
        //
        // Summary:
        //     Multi-lane, limited access highways. In some locales this includes other fast,
        //     multi-lane, limited access highways.
        geoRoadLimitedAccess = 2,
        //
        // Summary:
        //     Major highways and freeways in a given country. Most areas with these roads
        //     will tend to have more shaping points to help the routing algorithm.
        geoRoadOtherHighway = 3,
        //
        // Summary:
        //     Main arteries for urban traffic.
        geoRoadArterial = 4,
        //
        // Summary:
        //     Streets or roads not covered by the other road types.
        geoRoadStreet = 5,
        //
        // Summary:
        //     A direct piece a track where tolls are charged. This implies that it is not
        //     a limited access piece of road.
        geoRoadToll = 6,
        //
        // Summary:
        //     A deterministic temporal link that can be used to cross a body of water. The
        //     cost of traversing is assumed to be an acceptable level of continuity to promote
        //     driving directions utilizing the road segment.
        geoRoadFerry = 7,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants that specify the format to use when saving
    //     an object.
    public enum GeoSaveFormat
    {
        // Summary:
        //     Saves as a map file (.ptm).
        geoFormatMap = 0,
        //
        // Summary:
        //     Saves as a template file (.ptt).
        geoFormatTemplate = 1,
        //
        // Summary:
        //     Saves a map as HTML.
        geoFormatHTMLMap = 2,
        //
        // Summary:
        //     Saves directions as HTML.
        geoFormatHTMLDirections = 3,
        //
        // Summary:
        //     Saves maps and directions as HTML.
        geoFormatHTMLMapAndDirections = 4,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify route segment preferences.
    public enum GeoSegmentPreferences
    {
        // Summary:
        //     Quickest route.
        geoSegmentQuickest = 0,
        //
        // Summary:
        //     Shortest distance regardless of travel time.
        geoSegmentShortest = 1,
        //
        // Summary:
        //     Preferred road type, such as freeway.
        geoSegmentPreferred = 2,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies some predefined shapes that automatically resizes to fit the text.
    public enum GeoShapeType
    {
        // Summary:
        //     Auto shape. Valid values are in the range 1-138.
        geoAutoShape = 1,
        //
        // Summary:
        //     Freeform.
        geoFreeform = 5,
        //
        // Summary:
        //     Line.
        geoLine = 9,
        //
        // Summary:
        //     Textbox.
        geoTextBox = 17,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies masks for the modifier keys held down during a mouse operation.
    public abstract class GeoShiftConstants
    {
        // Summary:
        //     The SHIFT key was pressed.
        public const int geoShiftMask = 1;
        //
        // Summary:
        //     The CTRL key was pressed.
        public const int geoCtrlMask = 2;
        //
        // Summary:
        //     The ALT key was pressed.
        public const int geoAltMask = 4;
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines how to refresh (update) the data displayed on the map for each layer.
    //     This setting controls what data is displayed when there are many locations
    //     within the visible area.
    public enum GeoShowDataBy
    {
        // Summary:
        //     Shows the data by zoom level. Locations are chosen for the map display based
        //     on their importance at a particular zoom level.
        geoShowByZoomLevel = -2,
        // Summary:
        //     Shows the data by default. Only locations visible at current scale are displayed.
        geoShowByDefault = -1,
        //
        // Summary:
        //     Matched by the territory name.
        geoShowByTerritory = 4,
        //
        // Summary:
        //     Matched using the latitude/longitude records.
        geoShowByLatLong = 5,
        //
        // Summary:
        //     Matched using the Ordnance Survey (OS) grid references.
        geoShowByOSGridRef = 6,
        //
        // Summary:
        //     Matched using a street address.
        geoShowByStreetAddress = 7,
        //
        // Summary:
        //     Matched using the city name.
        geoShowByCity = 8,
        //
        // Summary:
        //     Matched using the country/region value in the Census1 field.
        geoShowByCensus1 = 9,
        //
        // Summary:
        //     Matched using country/region value in the Census2 field.
        geoShowByCensus2 = 10,
        //
        // Summary:
        //     Matched using the country/region value in the Postal1 field.
        geoShowByPostal1 = 12,
        //
        // Summary:
        //     Matched using the country/region value in the Postal2 field.
        geoShowByPostal2 = 13,
        //
        // Summary:
        //     Matched using the country/region value in the Postal3 field.
        geoShowByPostal3 = 14,
        //
        // Summary:
        //     Matched using the country/region value in the Postal4 field.
        geoShowByPostal4 = 15,
        //
        // Summary:
        //     Matched using the county name.
        geoShowByRegion3 = 16,
        //
        // Summary:
        //     Matched using the state name.
        geoShowByRegion2 = 17,
        //
        // Summary:
        //     Matched using the province name.
        geoShowByRegion1 = 18,
        //
        // Summary:
        //     Matched using the country/region name.
        geoShowByCountry = 19,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies time constants.
    public abstract class GeoTimeConstants
    {
        // Summary:
        //     One day is equivalent to 1 Visual Basic time unit.
        public const float geoOneDay = 1f;
        //
        // Summary:
        //     One hour is equivalent to approximately to 0.041666668 Visual Basic time units.
        public const float geoOneHour = 0.041666668f;
        //
        // Summary:
        //     One minute is equivalent to approximately to 0.00069444446 Visual Basic time
        //     units.
        public const float geoOneMinute = 0.00069444446f;
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies a three-state value.
    public enum GeoTriState
    {
        // Summary:
        //     Toggle.
        geoTriStateToggle = -3,
        //
        // Summary:
        //     Mixed state.
        geoTriStateMixed = -2,
        //
        // Summary:
        //     True state.
        geoTrue = -1,
        //
        // Summary:
        //     False state.
        geoFalse = 0,
    }
}
namespace MapPoint
{
    // Summary:
    //     Specifies that mileage or kilometerage should be used.
    public enum GeoUnits
    {
        // Summary:
        //     Indicates mileage.
        geoMiles = 0,
        //
        // Summary:
        //     Indicates kilometerage.
        geoKm = 1,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to specify volume units.
    public enum GeoVolumeUnits
    {
        // Summary:
        //     Uses liters for volume units.
        geoLiters = 1,
        //
        // Summary:
        //     Uses U.S. gallons for volume units.
        geoUSGallons = 2,
        //
        // Summary:
        //     Uses U.K. gallons for volume units.
        geoUKGallons = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated types that specify the type of a waypoint.
    public enum GeoWaypointType
    {
        // Summary:
        //     Waypoint that serves as the starting point of a route.
        geoWaypointStart = 1,
        //
        // Summary:
        //     Waypoint that serves as an intermediate stop of a route.
        geoWaypointStop = 2,
        //
        // Summary:
        //     Waypoint that serves as the ending point of a route.
        geoWaypointEnd = 3,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to change the MapPoint user interface
    //     s visual state.
    public enum GeoWindowState
    {
        // Summary:
        //     Enlarges MapPoint to its maximum size.
        geoWindowStateMaximize = 0,
        //
        // Summary:
        //     Collapses MapPoint to its minimum state.
        geoWindowStateMinimize = 1,
        //
        // Summary:
        //     Restore the window to its previously defined size and position.
        geoWindowStateNormal = 2,
    }
}
namespace MapPoint
{
    // Summary:
    //     Defines a set of enumerated constants used to move a shape up or down in the
    //     z-order - the order in which shapes are drawn - so that one or more shapes
    //     either move closer to the front (the top) or further back (the bottom).
    public enum GeoZOrderCmd
    {
        // Summary:
        //     Brings the shape to the "top" of the z-order - in front of all other shapes
        //     on the map - so that the shape is completely visible.
        geoBringToFront = 0,
        //
        // Summary:
        //     Sends the shape to the "bottom" of the z-order - behind all other shapes on
        //     the map - so that the shape is completely hidden.
        geoSendToBack = 1,
        //
        // Summary:
        //     Moves the shape one step closer to the front (toward the "top") in the z-order.
        geoBringForward = 2,
        //
        // Summary:
        //     Moves the shape one step closer to the back (toward the "bottom") in the z-order.
        geoSendBackward = 3,
        //
        // Summary:
        //     Force the shape to be drawn on top of roads.
        geoBringInFrontOfRoads = 4,
        //
        // Summary:
        //     Force the shape to be drawn below of roads.
        geoSendBehindRoads = 5,
    }
}
namespace MapPoint
{
    // Summary:
    //     Represents a hyperlink to a shape's document, a document on a local network
    //     (intranet), or a document on the World Wide Web.
    [ComImport, TypeLibType((short)4288), Guid("2DB7D89E-D474-49C9-9D1D-3C18EDC05D3C")]
    public interface Hyperlink
    {
        // Summary:
        //     Gets a reference to the application.
        [DispId(100663313)]
        Application Application { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663313)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Gets a reference to this object's parent.
        [DispId(100663314)]
        Pushpin Parent { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663314)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Specifies or returns the address of the hyperlink. This property and Subaddress
        //     can be used to specify a file (a Microsoft Office file for example) or Web
        //     page. For a file or Web page, set Address to the URL of the file (or page).
        [DispId(100671745)]
        string Address { [MethodImpl(MethodImplOptions.InternalCall), DispId(100671745)][return: MarshalAs(UnmanagedType.BStr)] get; }
        //
        // Summary:
        //     Specifies or returns the ScreenTip text for the specified object.
        [DispId(100671746)]
        string ScreenTip { [MethodImpl(MethodImplOptions.InternalCall), DispId(100671746)][return: MarshalAs(UnmanagedType.BStr)] get; }
        //
        // Summary:
        //     Specifies or returns the subaddress of the hyperlink. This property and Address
        //     can be used to specify a file (a Microsoft Office file for example) or Web
        //     page. For a file or Web page, set Address to the URL of the file (or page).
        [DispId(100671747)]
        string Subaddress { [MethodImpl(MethodImplOptions.InternalCall), DispId(100671747)][return: MarshalAs(UnmanagedType.BStr)] get; }
        //
        // Summary:
        //     Specifies or returns the display text associated with the hyperlink. This
        //     text displays in the tag attached to a mapped location.
        [DispId(100671748)]
        string TextToDisplay { [MethodImpl(MethodImplOptions.InternalCall), DispId(100671748)][return: MarshalAs(UnmanagedType.BStr)] get; }
        //
        // Summary:
        //     Opens a specified hyperlink.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100802821)]
        void Follow();
    }
}
namespace MapPoint
{
    // Summary:
    //     Provides common functionality of MapPointControl and MapPointInternetControl.
    [ComImport, Guid("65DEDD2D-938D-4083-80B5-9491B073B7AE"), TypeLibType((short)4160)]
    public partial interface IMappointCtrl
    {
        // Summary:
        //     Creates a new map object document.
        //
        // Parameters:
        //   Template:
        //     Specifies the path of the template file to use for the new map object. If
        //     omitted, a default MapPoint template is used.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Map NewMap([In, MarshalAs(UnmanagedType.Struct)] object Template);
        //
        // Summary:
        //     Opens an existing MapPoint object.
        //
        // Parameters:
        //   FileName:
        //     Specifies the file to open.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Map OpenMap([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        //
        // Summary:
        //     Saves the active MapPoint object.
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        void SaveMap();
        //
        // Summary:
        //     Saves the active MapPoint map object with a name.
        //
        // Parameters:
        //   FileName:
        //     Required. Specifies the name of the file in which to save the map object.
        //     Use a .ptm filename extension to save a map .
        //
        // Remarks:
        //     The SaveMapAs method is equivalent to using the Save As command on the File
        //     menu.
        //     If no name is available for the map, an error will occur..
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        void SaveMapAs([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        //
        // Summary:
        //     Closes the active MapPoint object document without quitting MapPoint. If there
        //     are changes to the map object document, prompts the user to save them.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        void CloseMap();
        //
        // Summary:
        //     Imports a GPX (GPS eXchange) format file from a GPS device.
        //
        // Parameters:
        //   FileName:
        //     The path of the GPX file to import. To specify a GPX file that resides on
        //     a network share, you must use the Universal Naming Convention (UNC); the
        //     URL syntax is not supported. For example, to open a file on a share called
        //     TestMapFiles on a server called Devserver, specify:
        //     \\Devserver\TestMapFiles\TestFile.gpx.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(16)]
        void ImportGPX([In, MarshalAs(UnmanagedType.BStr)] string FileName = "");
        //
        // Summary:
        //     Export the map and highlighted places.
        //
        // Parameters:
        //   FileName:
        //     The path of the GPX file to export. To specify a GPX file that resides on
        //     a network share, you must use the Universal Naming Convention (UNC); the
        //     URL syntax is not supported. For example:
        //     \\Server Name\Test Directory\TestGPX.gpx.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
        void ExportGPX([In, MarshalAs(UnmanagedType.BStr)] string FileName = "");
    }
}
namespace MapPoint
{
    // Summary:
    //     Represents the color, line style, and arrowheads for a driving route.
    [ComImport, Guid("3A43DDF9-4E58-49E5-9779-8C97052DEA73"), TypeLibType((short)4288)]
    public interface LineFormat
    {
        // Summary:
        //     Gets an object representing the MapPoint application.
        [DispId(100663313)]
        Application Application { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663313)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Gets an object representing the parent shape.
        [DispId(-803)]
        Shape Parent { [MethodImpl(MethodImplOptions.InternalCall), DispId(-803)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Gets or sets a GeoRGBType specifying the line drawing color.
        [DispId(100663322), ComAliasName("MapPoint.GeoRGBType")]
        int ForeColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663322)][return: ComAliasName("MapPoint.GeoRGBType")] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(100663322)][param: In, ComAliasName("MapPoint.GeoRGBType")]set; }
        //
        // Summary:
        //     Gets or sets the visibility of the new driving route to be plotted. This property
        //     enables you to temporarily hide the driving route after you calculate the
        //     route.
        [DispId(100663574)]
        bool Visible { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663574)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(100663574)][param: In]set; }
        //
        // Summary:
        //     Specifies the width of the route. The setting is theoretically in the range
        //     of 10 to 72. Any value outside of this range could yield unexpected results.
        [DispId(100668163)]
        int Weight { [MethodImpl(MethodImplOptions.InternalCall), DispId(100668163)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(100668163)][param: In]set; }
        //
        // Summary:
        //     Gets or sets a value that indicates whether the route is displayed with an
        //     arrowhead at beginning or not.
        [DispId(100668161)]
        bool BeginArrowhead { [MethodImpl(MethodImplOptions.InternalCall), DispId(100668161)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(100668161)][param: In]set; }
        //
        // Summary:
        //     Gets or sets a value that indicates whether the route is displayed with an
        //     arrowhead at end or not.
        [DispId(100668162)]
        bool EndArrowhead { [MethodImpl(MethodImplOptions.InternalCall), DispId(100668162)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(100668162)][param: In]set; }
    }
}
namespace MapPoint
{
    // Summary:
    //     Represents a geographic location on the Earth.
    [ComImport, TypeLibType((short)4288), Guid("7AFBA6C4-6B6E-4124-B350-85EED3450023")]
    public interface Location
    {
        // Summary:
        //     Gets a reference to the parent application.
        [DispId(100663313)]
        Application Application { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663313)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Gets a reference to the parent map object.
        [DispId(-803)]
        Map Parent { [MethodImpl(MethodImplOptions.InternalCall), DispId(-803)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Gets the name of a location. This is used for labeling the location on the
        //     "pushpin" icon on the map as well as for display purposes.
        [DispId(-800)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall), DispId(-800)][return: MarshalAs(UnmanagedType.BStr)] get; }
        //
        // Summary:
        //     Adjusts the viewable area of the map to contain the place you specify and
        //     at the scale you designate. Before using this method, latitude and longitude
        //     coordinates must be set for the specified location.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100794392)]
        void GoTo();
        //
        // Summary:
        //     Gets the location.
        [DispId(100663318)]
        Location Location { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663318)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Returns a place s category.
        [DispId(100665601)]
        PlaceCategory PlaceCategory { [MethodImpl(MethodImplOptions.InternalCall), DispId(100665601)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Finds nearby places for this location. The distance units are the same units
        //     you have selected from the Options tab of the Tools dialog box.
        //
        // Parameters:
        //   Distance:
        //     Required. The nearby location parameter defines the location around which
        //     you want to search and the distance radius. If you specify a POI category,
        //     the search is filtered to find POIs within the specified category (of type
        //     Location). Search results are returned in the FindResults object.
        [DispId(100794395), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        FindResults FindNearby([In] double Distance);
        //
        // Summary:
        //     Toggles (sets) the highlight state of a pushpin.
        [DispId(100665345)]
        bool Highlight { [MethodImpl(MethodImplOptions.InternalCall), DispId(100665345)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(100665345)][param: In]set; }
        //
        // Summary:
        //     Returns whether or not a pushpin can be highlighted.
        [DispId(100663324)]
        bool IsHighlightable { [MethodImpl(MethodImplOptions.InternalCall), DispId(100663324)] get; }
        //
        // Summary:
        //     Calculates the distance between two locations.
        //
        // Parameters:
        //   From:
        //     Required. The location to measure the distance to.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100794397)]
        double DistanceTo([MarshalAs(UnmanagedType.Interface), In] Location From);
        //
        // Summary:
        //     Selects a pushpin on a map and makes it the highlight pushpin. After selection,
        //     the Selection object contains the current highlighted map object.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100794399)]
        void Select();
        //
        // Summary:
        //     Copies a geographic location to the Clipboard.
        [DispId(100794411), MethodImpl(MethodImplOptions.InternalCall)]
        void Copy();
        //
        // Summary:
        //     Gets the StreetAddress object representing the address of the pushpin location.
        [DispId(100665602)]
        StreetAddress StreetAddress { [MethodImpl(MethodImplOptions.InternalCall), DispId(100665602)][return: MarshalAs(UnmanagedType.Interface)] get; }
        //
        // Summary:
        //     Gets the address finding method used to pinpoint the location.
        [DispId(100665089)]
        GeoShowDataBy Type { [MethodImpl(MethodImplOptions.InternalCall), DispId(100665089)] get; }
        //
        // Summary:
        //     Gets the exact location.
        [DispId(100665603)]
        double Latitude { [MethodImpl(MethodImplOptions.InternalCall), DispId(100665603)] get; }
        //
        // Summary:
        //     Gets the exact location.
        [DispId(100665604)]
        double Longitude { [MethodImpl(MethodImplOptions.InternalCall), DispId(100665604)] get; }
    }
}
