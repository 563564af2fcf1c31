/*
 * Handler signature for ControlError; sender is the wrapper control.
 */
namespace AxULTIMAWATERFALLLib
{
    public delegate void _DUltimaWaterfallEvents_ControlErrorEventHandler(object sender, _DUltimaWaterfallEvents_ControlErrorEvent e);
}
