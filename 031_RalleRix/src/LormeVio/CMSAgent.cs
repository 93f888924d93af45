/*
 * Declares the managed view of a COM agent component that shows a character, speaks text, plays
 * animations and moves on screen. It also declares the outgoing interface that the component calls
 * when the character is hidden. Callers use CMSAgentClass: method calls go through the dual
 * _CMSAgent interface by DispId. The runtime routes the component's __CMSAgent.Hide callback to
 * the class's Hide event. Enum values cross COM as plain integers, so their numbering must stay as
 * written.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace LormeVio
{
    [Guid("6F844626-EB40-476E-8692-4BD1AA79FB70")]
    public enum AgentCharacter
    {
        /// <summary>
        /// acMerlin (0) is also what Show receives when its optional character argument is left
        /// out, because C# fills an [Optional] value-type parameter that has no default with its
        /// zero value.
        /// </summary>
        acMerlin = 0,
    }
    [Guid("3290AABE-A1AC-4064-8B06-FF5CBC52A419")]
    public enum AgentLanguage
    {
        /// <summary>
        /// The values are Windows locale identifiers (1033 English, 1036 French), and the component
        /// receives the number, not the name.
        /// </summary>
        alEnglish = 1033,
        alFrench = 1036,
    }

    [Guid("5DA27EA1-F3F8-40E6-AF6E-4F8C9AE9F49A")]
    public enum CharecterAnimation
    {
        /// <summary>
        /// The animation is picked by the integer value, so inserting or renumbering members would
        /// make existing calls play a different animation.
        /// </summary>
        caMerlinGreet = 0,
        caMerlinRestpose = 1,
        caMerlinAnnounce = 2,
        caMerlinPleased = 3,
        caMerlinHide = 4,
        caMerlinShow = 5,
        caMerlinDoMagic1 = 6,
        caMerlinDoMagic2 = 7,
        caMerlinSuggest = 8,
        caMerlinRead = 9,
        caMerlinWrite = 10,
        caMerlinWave = 11,
        caMerlinAcknowledge = 12,
        caMerlinAlert = 13,
        caMerlinBlink = 14,
        caMerlinDecline = 15,
        caMerlinExplain = 16,
        caMerlinFallsAsleep = 17,
        caMerlinYawns = 18,
        caMerlinHoldsHandsAndBlinks = 19,
        caMerlinLooksAtWandAndBlinks = 20,
        caMerlinSurprised = 21,
        caMerlinUncertain = 22,
        caMerlinThinking = 23,
        caMerlinStartListening = 24,
        caMerlinStopListening = 25,
        caMerlinSearching = 26,
        caMerlinSearch = 27,
        caMerlinSad = 28,
        caMerlinProcessing = 29,
        caMerlinProcess = 30,
        caMerlinCongratulate = 31,
        caMerlinApplauds = 32,
        caMerlinConfused = 33,
        caMerlinGetAttention = 34,
    }

    [Guid("842B75E5-AAD9-4C57-90D0-734F82A53D88")]
    public enum HideCause
    {
        hcUserClose = 0,
        hcNormal = 1,
    }
    /// <summary>
    /// Outgoing (source) interface: the component calls Hide with a HideCause. The runtime forwards
    /// that call to handlers of CMSAgentClass.Hide, matching the method and the event by their
    /// shared name.
    /// </summary>
    [Guid("940D6625-BCDD-4222-8492-6822A5FEC556")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface __CMSAgent
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Hide([In] HideCause Cause);

    }

    [Guid("2DBF4CBF-2F8C-4D94-9F24-39D258AEA4C5")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CMSAgent
    {
        /// <summary>
        /// Calling Show() with no arguments passes acMerlin, alEnglish and IgnoreErrors true.
        /// </summary>
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Show([In] [Optional] AgentCharacter AgentCharacter, [In] AgentLanguage Language = AgentLanguage.alEnglish, [In] bool IgnoreErrors = true);

        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Hide();

        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PlayAnimationEx([MarshalAs(UnmanagedType.BStr)][In] string Value);

        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PlayAnimation([In] CharecterAnimation Value);

        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Speak([MarshalAs(UnmanagedType.BStr)][In] string Value);

        /// <summary>
        /// Coordinates are 16-bit, so positions are limited to -32768..32767. Speed defaults to 1
        /// when omitted.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Move([In] short X, [In] short Y, [In] int Speed = 1);

    }

    /// <summary>
    /// Shares _CMSAgent's Guid, so both declarations denote the same interface identity.
    /// </summary>
    [Guid("2DBF4CBF-2F8C-4D94-9F24-39D258AEA4C5")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FAggregatable | TypeLibTypeFlags.FNonExtensible)]
    [ComVisible(false)]
    public interface CMSAgent : __CMSAgent_Event
    {
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("LormeVio.__CMSAgent\0")]
    [Guid("D836D3D3-31C3-419E-9EE0-94F2EE51DF71")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CMSAgentClass : _CMSAgent, CMSAgent, __CMSAgent_Event
    {
        /// <summary>
        /// Each DispId repeats the one on the matching _CMSAgent member, and calls are bound by
        /// these numbers, so keep both declarations in step when editing.
        /// </summary>
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Show([In] [Optional] AgentCharacter AgentCharacter, [In] AgentLanguage Language = AgentLanguage.alEnglish, [In] bool IgnoreErrors = true);

        /// <summary>
        /// Implemented explicitly because the class also exposes an event named Hide. To call this
        /// method, cast the instance to _CMSAgent first.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void _CMSAgent.Hide();

        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PlayAnimationEx([MarshalAs(UnmanagedType.BStr)][In] string Value);

        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PlayAnimation([In] CharecterAnimation Value);

        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Speak([MarshalAs(UnmanagedType.BStr)][In] string Value);

        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Move([In] short X, [In] short Y, [In] int Speed = 1);
        /// <summary>
        /// Raised when the component calls __CMSAgent.Hide; the delegate signature must match that
        /// method's single HideCause parameter.
        /// </summary>
        public virtual extern event __CMSAgent_HideEventHandler Hide;
    }

    [ComVisible(false)]
    public delegate void __CMSAgent_HideEventHandler([In] HideCause Cause);
}
