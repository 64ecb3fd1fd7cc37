namespace VIDEOEDITLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface for the VideoEdit control. It carries the IID of the default interface
    /// _DVideoEdit, and CoClass lets "new VideoEdit()" create a VideoEditClass.
    /// </summary>
    [ComImport, Guid("68F9B425-6EA2-4365-A956-83B5A396EBBF"), CoClass(typeof(VideoEditClass))]
    public interface VideoEdit : _DVideoEdit, _DVideoEditEvents_Event
    {
    }

    /// <summary>
    /// Event interface for the _DVideoEditEvents source. It declares no members: the event
    /// provider supplies the add_/remove_ pairs as plain methods.
    /// </summary>
    [ComEventInterface(typeof(_DVideoEditEvents), typeof(_DVideoEditEvents_EventProvider)), TypeLibType((short) 16), ComVisible(false)]
    public interface _DVideoEditEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface; the Guid is the IID of the default interface IWMVProfiles.
    /// </summary>
    [ComImport, Guid("615D8560-2CB6-49AA-A4FC-67E36E2BBD92"), CoClass(typeof(WMVProfilesClass))]
    public interface WMVProfiles : IWMVProfiles
    {
    }

    /// <summary>
    /// Coclass interface; the Guid is the IID of the default interface IAudioCompressors.
    /// </summary>
    [ComImport, Guid("C2E365A1-483E-4111-9702-F349B07623E0"), CoClass(typeof(AudioCompressorsClass))]
    public interface AudioCompressors : IAudioCompressors
    {
    }

    /// <summary>
    /// Coclass interface; the Guid is the IID of the default interface IEffects.
    /// </summary>
    [ComImport, Guid("C3BF142B-8DDF-411A-904A-21865C569A9C"), CoClass(typeof(EffectsClass))]
    public interface Effects : IEffects
    {
    }

    /// <summary>
    /// Coclass interface; the Guid is the IID of the default interface ITransitions.
    /// </summary>
    [ComImport, Guid("7A89DAA0-62F8-4252-880F-365E0A518A26"), CoClass(typeof(TransitionsClass))]
    public interface Transitions : ITransitions
    {
    }

    /// <summary>
    /// Coclass interface; the Guid is the IID of the default interface IVideoCompressors.
    /// </summary>
    [ComImport, Guid("4D2B185F-005D-4151-AEFD-8F7E1161C636"), CoClass(typeof(VideoCompressorsClass))]
    public interface VideoCompressors : IVideoCompressors
    {
    }
}
