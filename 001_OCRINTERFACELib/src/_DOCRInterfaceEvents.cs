/*
 * Declares the dispatch-only callback interface the component calls by DispId. Every method except
 * RequestPDFPassword carries the page number it concerns. The delegate types in this namespace
 * repeat these signatures one for one, so managed handlers can subscribe to each callback.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x1000), Guid("4080A382-AD8D-11CF-9C96-444553540000"), InterfaceType((short) 2)]
    public interface _DOCRInterfaceEvents
    {
        /// <summary>
        /// The five Done methods match by name the Async methods of PAGEClass: AsyncRecognize,
        /// AsyncLocate, AsyncAutoRotate, AsyncMultipleTasks and AsyncWhiteOnBlack.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AsyncRecognizeDone(int pageNumber, bool successful);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void AsyncLocateDone(int pageNumber, bool successful);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void AsyncAutoRotateDone(int pageNumber, int bestAngle);
        /// <summary>
        /// The two Progress callbacks report percentDone per page while auto-rotation or
        /// recognition is running.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AutoRotateProgress(int pageNumber, int percentDone);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void RecognizeProgress(int pageNumber, int percentDone);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AsyncMultipleTasksDone(int pageNumber);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void AsyncWhiteOnBlackDone(int pageNumber);
        /// <summary>
        /// isResultValid and password are ref parameters, so whatever the handler assigns to them
        /// goes back to the component.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestPDFPassword(bool ownerNeeded, bool retry, ref bool isResultValid, [MarshalAs(UnmanagedType.BStr)] ref string password);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void AsyncRecognitionHint(int pageNumber, [MarshalAs(UnmanagedType.BStr)] string hint);
    }
}
