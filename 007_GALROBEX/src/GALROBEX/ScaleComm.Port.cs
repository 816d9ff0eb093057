using System;
using System.Threading;

namespace GALROBEX
{
// The half of ScaleComm that makes, opens and reads the scale.
public partial class ScaleComm
{
	/// <summary>
	/// Takes the same unmanaged buffers as the other drivers; no port is open until Open_Port.
	/// </summary>
	public unsafe ScaleComm(ScaleType Mode)
	{
		ComBuffer = (sbyte*)Module.@new(0x101);
		Com_name = (sbyte*)Module.@new(15);
		Bytes_Read = (uint*)Module.@new(4);
		Bytes_Written = (uint*)Module.@new(4);
		dcb = (_DCB*)Module.@new(0x1c);
		CommTimeouts = (_COMMTIMEOUTS*)Module.@new(20);
		hPort = null;
		mvar_Mode = Mode;
	}

	/// <summary>
	/// Closes the port (which waits for the reading thread) before the buffers go.
	/// </summary>
	protected virtual unsafe void Dispose(bool disposing)
	{
		if (!disposed)
		{
			Shutdown_Port();
			Module.delete(ComBuffer);
			Module.delete(Com_name);
			Module.delete(Bytes_Read);
			Module.delete(Bytes_Written);
			Module.delete(dcb);
			Module.delete(CommTimeouts);
		}
		disposed = true;
	}

	/// <summary>
	/// Opens COMn with the line settings of the model and starts the thread that reads frames.
	/// </summary>
	public unsafe void Open_Port(int port)
	{
		this.port = port;
		hPort = Module.OpenCom(port, Com_name);
		if (hPort == null)
		{
			return;
		}
		if (Setup_Port() != 0)
		{
			Module.CloseHandle(hPort);
			hPort = null;
			return;
		}
		IsConnected = true;
		raise_ScaleLoaded();
		WorkThread = new Thread(() =>
		{
			while (hPort != null)
			{
				EventRefresh(this, EventArgs.Empty);
			}
			IsConnected = false;
		});
		WorkThread.IsBackground = true;
		WorkThread.Start();
	}

	/// <summary>
	/// Reads one frame (it arrives in one burst) and hands it, without its line end, to the decoder
	/// of the model. The JL400/FairBanks scale sends the same "ST"/"US" frames as the UC321PL. A
	/// frame the decoder can't read (too short, no number) is dropped.
	/// </summary>
	private void ReadFairBanks()
	{
		byte[] frame = Port_Read(255);
		if (frame == null)
		{
			return;
		}
		string text = System.Text.Encoding.ASCII.GetString(frame).TrimEnd('\r', '\n');
		try
		{
			switch (mvar_Mode)
			{
				case ScaleType.THT_SC1:
					DecodeTHTSC1(text);
					break;
				case ScaleType.BabyWeighII:
					DecodeBabyWeighII(text);
					break;
				default:
					DecodeUC321PL(text);
					break;
			}
		}
		catch (Exception ex) when (ex is ArgumentOutOfRangeException || ex is FormatException)
		{
		}
	}
}
}
