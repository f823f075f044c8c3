// Stands in for DirectShowLib's DirectShow interfaces (IBaseFilter, IPin, IFilterGraph2, IMediaControl,
// IVideoWindow, IAMStreamConfig, IAMVideoControl, ISampleGrabber, ISampleGrabberCB, IMediaSample,
// ICaptureGraphBuilder2), with only the methods CamPrevCap calls. Methods return an HRESULT as DirectShow's do.
using System;

namespace DirectShowLib
{
	public interface IBaseFilter { }

	public interface IPin { }

	public interface IFilterGraph2
	{
		int AddFilter(IBaseFilter pFilter, string pName);
		int Connect(IPin ppinOut, IPin ppinIn);
		int AddSourceFilterForMoniker(DsMoniker pMoniker, object pCtx, string lpcwstrFilterName, out IBaseFilter ppFilter);
	}

	public interface IMediaControl
	{
		int Run();
		int Stop();
	}

	public interface IVideoWindow
	{
		int put_Owner(IntPtr Owner);
		int put_WindowStyle(WindowStyle WindowStyle);
		int put_Visible(OABool Visible);
		int SetWindowPosition(int Left, int Top, int Width, int Height);
	}

	public interface IAMStreamConfig
	{
		int SetFormat(AMMediaType pmt);
		int GetFormat(out AMMediaType pmt);
		int GetNumberOfCapabilities(out int piCount, out int piSize);
		int GetStreamCaps(int iIndex, out AMMediaType ppmt, IntPtr pSCC);
	}

	public interface IAMVideoControl
	{
		int SetMode(IPin pPin, VideoControlFlags Mode);
	}

	public interface ISampleGrabber
	{
		int SetMediaType(AMMediaType pmt);
		int GetConnectedMediaType(AMMediaType pmt);
		int SetCallback(ISampleGrabberCB pCallback, int WhichMethodToCallback);
	}

	public interface ISampleGrabberCB
	{
		int SampleCB(double SampleTime, IMediaSample pSample);
		int BufferCB(double SampleTime, IntPtr pBuffer, int BufferLen);
	}

	public interface IMediaSample
	{
		int GetPointer(out IntPtr ppBuffer);
		int GetSize();
	}

	public interface ICaptureGraphBuilder2
	{
		int FindInterface(Guid pCategory, Guid pType, IBaseFilter pbf, Guid riid, out object ppint);
	}
}
