/*
 * new EmptyUserControl() creates an EmptyUserControlClass; one reference serves both
 * _EmptyUserControl calls and KeyDown subscriptions.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ComControlContainer;

namespace ComControlContainer
{
    [CoClass(typeof(EmptyUserControlClass))]
    [Guid("4A46CB1D-E041-45D7-8178-80623DED732C")]
    [ComImport]
    public interface EmptyUserControl : _EmptyUserControl, __EmptyUserControl_Event
    {
    }
}
