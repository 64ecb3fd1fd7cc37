/*
 * Lists five ready states, valued 0 through 4 in declaration order.
 */
namespace MapPoint
{
    public enum tagREADYSTATE
    {
        READYSTATE_UNINITIALIZED,
        READYSTATE_LOADING,
        READYSTATE_LOADED,
        READYSTATE_INTERACTIVE,
        READYSTATE_COMPLETE
    }
}
