/*
 * Talks to a serial weighing scale through Win32 calls and turns its text frames into pound and
 * kilogram events. Setup_Port configures an already open hPort for the model in mvar_Mode.
 * Port_Read and Port_Write then move bytes through the unmanaged ComBuffer, Bytes_Read and
 * Bytes_Written pointers, holding a static mutex that every instance shares. Each decoder takes
 * one frame as a string, reads weight and unit from fixed positions, converts to the other unit,
 * sets MesSystem and raises WeightReceived or WeightReceivedUS. Shutdown_Port closes the handle,
 * waits for IsConnected to turn false and raises ScaleUnLoaded.
 */
using System;
using System.Diagnostics;
using System.Threading;
using System.Windows.Forms;

namespace GALROBEX
{
public partial class ScaleComm : IDisposable
{

	Thread WorkThread;
	/// <summary>
	/// ReadFile fills this unmanaged buffer, and Port_Read copies only the bytes reported in
	/// Bytes_Read out of it.
	/// </summary>
	unsafe sbyte *ComBuffer;
	int port;
	unsafe sbyte *Com_name;
	unsafe void *hPort;
	int Bytes_Transferred;
	int Write_Com;
	int Read_Com;
	/// <summary>
	/// Out-counters handed to WriteFile and ReadFile; they must point to allocated memory before
	/// Port_Write or Port_Read run, because both dereference them.
	/// </summary>
	unsafe uint *Bytes_Written;
	unsafe uint *Bytes_Read;
	int default_BaudRate;
	int default_Parity;
	int default_ByteSize;
	int default_StopBits;
	/// <summary>
	/// GetCommState fills this block, Setup_Port edits it, and SetCommState writes it back, so it
	/// must point to allocated memory first.
	/// </summary>
	unsafe _DCB *dcb;
	unsafe _COMMTIMEOUTS *CommTimeouts;
	int Port_Ready;
	/// <summary>
	/// Chooses the baud rate, parity, data bits and stop bits in Setup_Port.
	/// </summary>
	ScaleType mvar_Mode;

	public enum ScaleType
	{
		THT_SC1 = 0,
		AD_UC321PL_Mode_A = 1,
		AD_UC321PL_Mode_B = 2,
		AD_JL400_FairBanks_70_2453_4 = 3,
		BabyWeighII = 4,
		// The names the Home Unit gives the same five scales (SCALE_MODE "A".."E", in this order).
		RD_26 = THT_SC1, RD_54 = AD_UC321PL_Mode_A, Health_O_Meter = AD_UC321PL_Mode_B,
		Cybex = AD_JL400_FairBanks_70_2453_4, Mobility = BabyWeighII
	}

	bool disposed;
	/// <summary>
	/// Passes true to Dispose(bool) and suppresses the finalizer, so the cleanup does not run a
	/// second time; the finalizer passes false instead.
	/// </summary>
	public virtual void Dispose()
	{
		Dispose(true);
		System.GC.SuppressFinalize(this);
	}

	~ScaleComm()
	{
		Dispose(false);
	}

	//Mutex
	private static Mutex mut = new Mutex();

	//Variables
	public bool IsConnected;
	/// <summary>
	/// Set by the decoders to "LB" or "KG", or to "Kg" for a grams frame from BabyWeighII; a
	/// pounds-and-ounces frame leaves it unchanged.
	/// </summary>
	public string MesSystem;

	//Events
	public delegate void __Delegate_ScaleLoaded();
	public event __Delegate_ScaleLoaded ScaleLoaded;
	/// <summary>
	/// Synchronized on an instance method locks the object, so raisers on one ScaleComm never
	/// overlap; handlers run on the thread that decoded the frame.
	/// </summary>
	[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
	protected void raise_ScaleLoaded()
	{
		if (this.ScaleLoaded != null)
		{
			__Delegate_ScaleLoaded handler = this.ScaleLoaded;
			handler.Invoke();
		}
	}

	public delegate void __Delegate_ScaleUnLoaded();
	public event __Delegate_ScaleUnLoaded ScaleUnLoaded;
	[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
	protected void raise_ScaleUnLoaded()
	{
		if (this.ScaleUnLoaded != null)
		{
			__Delegate_ScaleUnLoaded handler = this.ScaleUnLoaded;
			handler.Invoke();
		}
	}

	/// <summary>
	/// Every decoder shown passes 0 as Status.
	/// </summary>
	public delegate void __Delegate_WeightReceived(object sender, double WeightLB, double WeightKG, short Status);
	public event __Delegate_WeightReceived WeightReceived;
	[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
	protected void raise_WeightReceived(object i1, double i2, double i3, short i4)
	{
		if (this.WeightReceived != null)
		{
			__Delegate_WeightReceived handler = this.WeightReceived;
			handler.Invoke(i1, i2, i3, i4);
		}
	}

	/// <summary>
	/// Raised for UC321PL frames starting with "US", and with both weights 0 when a THT_SC1 or
	/// BabyWeighII frame has an unknown prefix.
	/// </summary>
	public delegate void __Delegate_WeightReceivedUS(object sender, double WeightLB, double WeightKG, short Status);
	public event __Delegate_WeightReceivedUS WeightReceivedUS;
	[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
	protected void raise_WeightReceivedUS(object i1, double i2, double i3, short i4)
	{
		if (this.WeightReceivedUS != null)
		{
			__Delegate_WeightReceivedUS handler = this.WeightReceivedUS;
			handler.Invoke(i1, i2, i3, i4);
		}
	}


	private void DecodeBabyWeighII(string CSBuf)
	{
		string pound = null;
		string ozMajor = null;
		string ozMinor = null;

		string USOz = null;
		string KGKg = null;

		double USWeight = 0;
		double KGWeight = 0;
		int pointsHit = 0;

		// The two characters at index 21 select the format, and the value starts at index 24; a
		// frame shorter than 23 characters makes Substring throw. Example: "Wg" with 2000 gives 2
		// kg, then 2 × 2.2046 = 4.4092 lb.
		if (string.Compare("Wg", CSBuf.Substring(21, 2)) == 0)
		{
			// grams, metric
			double gram = Convert.ToDouble(CSBuf.Substring(24, CSBuf.Length - 24));
			MesSystem = "Kg";

			KGKg = string.Format("{0:#0.####}", gram / 1000.0);
			KGWeight = Convert.ToDouble(KGKg);

			USOz = string.Format("{0:#0.####}", KGWeight * 2.2046);
			USWeight = Convert.ToDouble(USOz);

			raise_WeightReceived(this, USWeight, KGWeight, 0);
			USWeight = 0;
			KGWeight = 0;
		}
		else if (string.Compare("Wo", CSBuf.Substring(21, 2)) == 0)
		{
			//pounds and ounces, english
			string BabyWeight = CSBuf.Substring(24, CSBuf.Length - 24);
			// Splits the value on dots into pounds, major ounces and minor ounces, joining the
			// digits between the dots. Example: "6.4.0" gives pound "6", ozMajor "4", ozMinor "0".
			// Digits after a third dot fall to the default case and are dropped.
			pointsHit = 0;
			Debug.Write("About to start iteration for: ");
			Debug.Write(BabyWeight);

			Debug.Write("Iteration Length: ");
			int length = BabyWeight.Length;
			Debug.Write(string.Format("{0:#}", length));
			for (int i = 0; i < BabyWeight.Length; i++)
			{
				Debug.Write("Checking for empty value");
				if (string.Compare("", BabyWeight.Substring(i, 1)) == 0)
				{
					Debug.Write("Empty value found, breaking out of iteration");
					break;
				}
				//Break out of the loop if the value is empty, signifying the string length has been passed
				Debug.Write("Iteration started, checking value: ");
				Debug.Write(BabyWeight.Substring(i, 1));

				//If there's no decimal point, we need to check where we are in iteration, and assign
				//respectively 
				if (string.Compare(".", BabyWeight.Substring(i, 1)) != 0)
				{
					Debug.Write(". not found, so casing pointsHit as value: ");
					Debug.Write(string.Format("{0:#}", pointsHit));
					switch (pointsHit)
					{
						//If we hit the first decimal point, our value is the only number going into our heaviest weight (pounds)
						case 0:
							Debug.Write("Case 0: ");
							Debug.Write(BabyWeight.Substring(i, 1));

							if (pound == null)
							{
								Debug.Write("Pound is NULL, only setting value to: ");
								pound = BabyWeight.Substring(i, 1);
								Debug.Write(pound);
							}
							else
							{
								Debug.Write("Pound is NOT NULL, concatonating value to: ");
								pound = pound + BabyWeight.Substring(i, 1);
								Debug.Write(pound);
							}
							break;
						//Our second decimal point is the heaviest ounce measure
						case 1:
							Debug.Write("Case 1: ");
							Debug.Write(BabyWeight.Substring(i, 1));

							if (ozMajor == null)
							{
								Debug.Write("ozMajor is NULL, only setting value to: ");
								ozMajor = BabyWeight.Substring(i, 1);
								Debug.Write(ozMajor);
							}
							else
							{
								Debug.Write("ozMajor is NOT NULL, concatonating value to: ");
								ozMajor = ozMajor + BabyWeight.Substring(i, 1);
								Debug.Write(ozMajor);
							}

							break;
						//Our third decimal point is the lightest ounce measure
						case 2:
							Debug.Write("Case 2: ");
							Debug.Write(BabyWeight.Substring(i, 1));

							if (ozMinor == null)
							{
								Debug.Write("ozMinor is NULL, only setting value to: ");
								ozMinor = BabyWeight.Substring(i, 1);
								Debug.Write(ozMinor);
							}
							else
							{
								Debug.Write("ozMinor is NOT NULL, concatonating value to: ");
								ozMinor = ozMinor + BabyWeight.Substring(i, 1);
								Debug.Write(ozMinor);
							}
							break;
						default: break;
					}
				}
				//If we hit a decimal point, it's time to assign the next value, so increment the pointer
				else
				{
					Debug.Write("Found ., so incrementing pointsHit from: ");
					Debug.Write(string.Format("{0:#}", pointsHit));
					pointsHit++;
					Debug.Write("To: ");
					Debug.Write(string.Format("{0:#}", pointsHit));
				}
				Debug.Write("End of value iteration");
			}
			Debug.Write("Done iterating and got: ");
			Debug.Write(pound);
			Debug.Write(ozMajor);
			Debug.Write(ozMinor);
			Debug.Write("lb to double");
			double lb = Convert.ToDouble(pound);
			Debug.Write("oz to double");
			double ozMaj = Convert.ToDouble(ozMajor);
			double ozMin = Convert.ToDouble(ozMinor);

			//oz is major oz + the forced decimal conversation on minor oz (say .3 is supposed to be .03 as a measure)
			double totalOz = ozMaj + (ozMin / 10);

			Debug.Write("lbs from double oz");
			//lbs is our total oz converted + the measured lb
			double TotalLbs = (totalOz / 16) + lb;
			TotalLbs = Convert.ToDouble(string.Format("{0:#0.####}", TotalLbs));

			Debug.Write("setting reals");
			USWeight = TotalLbs;

			KGWeight = USWeight * 0.45359237;

			raise_WeightReceived(this, USWeight, KGWeight, 0);
			USWeight = 0;
			KGWeight = 0;
		}
		else
		{
			raise_WeightReceivedUS(this, USWeight, KGWeight, 0);
			USWeight = 0;
			KGWeight = 0;
		}
	}

	private void DecodeTHTSC1(string CSBuf)
	{
		double USWeight = 0;
		double KGWeight = 0;
		string USStr = null;
		string KGStr = null;

		// The weight is the five characters after "WT" and the unit is the next two; any unit
		// other than "LB" is treated as kilograms. Example "WT125.0LB": 125 × 0.4535924 =
		// 56.69905, rounded by "##0.#" to 56.7 kg.
		if (string.Compare("WT", CSBuf.Substring(0, 2)) == 0)
		{
			double ActualWeight = Convert.ToDouble(CSBuf.Substring(2, 5));
			MesSystem = CSBuf.Substring(7, 2);
			if (string.Compare(MesSystem, "LB") == 0)
			{
				MesSystem = "LB";
				KGWeight = ActualWeight * 0.4535924;
				KGStr = string.Format("{0:##0.#}", KGWeight);
				KGWeight = Convert.ToDouble(KGStr);
				USWeight = ActualWeight;
			}
			else
			{
				MesSystem = "KG";
				// Example: 50 kg / 0.4535924 = 110.2311… lb, rounded to 110.23.
				USWeight = ActualWeight / 0.4535924;
				KGWeight = ActualWeight;
				USStr = string.Format("{0:##0.##}", USWeight);
				USWeight = Convert.ToDouble(USStr);
			}
			raise_WeightReceived(this, USWeight, KGWeight, 0);
			USWeight = 0;
			KGWeight = 0;
		}
		else
		{
			raise_WeightReceivedUS(this, USWeight, KGWeight, 0);
			USWeight = 0;
			KGWeight = 0;
		}

	}

	private void DecodeUC321PL(string CSBuf)
	{
		double USWeight, KGWeight, d, d1;
		string KGStr, USStr, KGStr1;

		KGStr1 = null;
		KGStr = null;
		USStr = null;

		// The weight is the six characters from index 4 and the unit the lowercase pair at index
		// 10. "ST" frames go to WeightReceived and "US" frames to WeightReceivedUS; other prefixes
		// raise nothing. Example: 20 lb gives 9.071848, shown as 9.1 kg.
		if (string.Compare("ST", CSBuf.Substring(0, 2)) == 0)
		{
			d1 = Convert.ToDouble(CSBuf.Substring(4, 6));
			MesSystem = CSBuf.Substring(10, 2);
			if (string.Compare(MesSystem, "lb") == 0)
			{
				MesSystem = "LB";
				KGWeight = d1 * 0.4535924;
				KGStr = string.Format("{0:##0.0}", KGWeight);
				KGWeight = Convert.ToDouble(KGStr);
				USWeight = d1;
			}
			else
			{
				MesSystem = "KG";
				USWeight = d1 / 0.4535924;
				KGWeight = d1;
				KGStr1 = string.Format("{0:##0.00}", USWeight);
				USWeight = Convert.ToDouble(KGStr1);
			}
			raise_WeightReceived(this, USWeight, KGWeight, 0);
			USWeight = 0.0;
			KGWeight = 0.0;
		}
		else if (string.Compare("US", CSBuf.Substring(0, 2)) == 0)
		{
			d = Convert.ToDouble(CSBuf.Substring(4, 6));
			MesSystem = CSBuf.Substring(10, 2);
			if (string.Compare(MesSystem, "lb") == 0)
			{
				MesSystem = "LB";
				KGWeight = d * 0.4535924;
				KGStr1 = string.Format("{0:##0.0}", KGWeight);
				KGWeight = Convert.ToDouble(KGStr1);
				USWeight = d;
			}
			else
			{
				MesSystem = "KG";
				USWeight = d / 0.4535924;
				KGWeight = d;
				USStr = string.Format("{0:##0.00}", USWeight);
				USWeight = Convert.ToDouble(USStr);
			}
			raise_WeightReceivedUS(this, USWeight, KGWeight, 0);
			USWeight = 0.0;
			KGWeight = 0.0;
		}
	}

	/// <summary>
	/// Has the EventHandler signature, so it can be attached to any such event to poll the scale
	/// through ReadFairBanks.
	/// </summary>
	private void EventRefresh(object sender, EventArgs e)
	{
		ReadFairBanks();
	}

	private unsafe Byte[] Port_Read(Int16 NumByte)
	{
		byte[] BResult = null;
		byte[] buffer;
		Exception exReadError = null;

		// The static mutex keeps reads and writes from all instances from touching the port
		// together. Each branch below releases it once before the method returns.
		mut.WaitOne();
		Bytes_Transferred = 0;
		try
		{
			// Under the timeouts set in Setup_Port, ReadFile returns after a 50 ms gap between
			// bytes or after 10 ms per requested byte plus 50 ms; for NumByte 20 that is at most
			// 250 ms. A zero count then yields null.
			Read_Com = Module.ReadFile(hPort, (void*)ComBuffer, (uint)NumByte, Bytes_Read, null);
			Bytes_Transferred = (int)(*Bytes_Read);

			if (Bytes_Transferred < 0)
			{
				mut.ReleaseMutex();
				BResult = null;
			}

			else if (Bytes_Transferred == 0)
			{
				mut.ReleaseMutex();
				BResult = null;
			}
			else
			{
				// The result is sized to the bytes actually read, not to NumByte.
				buffer = new byte[Bytes_Transferred];
				buffer.Initialize();
				BResult = buffer;
				for (int i = 0; i < Bytes_Transferred; i++)
				{
					BResult[i] = (byte)(*(ComBuffer + i));
				}
				mut.ReleaseMutex();
			}

		}
		catch (Exception ex)
		{
			exReadError = ex;
			Debug.Write(string.Format("PortRead\r\n {0}\r\n", exReadError.ToString()));
			mut.ReleaseMutex();
			BResult = null;
		}

		return BResult;
	}

	private unsafe uint Port_Write(sbyte *WBuffer, byte Num)
	{
		// With no open handle this returns 0 without taking the mutex.
		if (hPort != null)
		{
			mut.WaitOne();
			if (Num > 0)
			{
				Write_Com = Module.WriteFile(hPort, WBuffer, Num, Bytes_Written, null);
			}
			mut.ReleaseMutex();
			return (uint)(*Bytes_Written);
		}
		else
			return 0;
	}

	private unsafe int Setup_Port()
	{
		uint function_return;
		Port_Ready = Module.SetupComm(hPort, 256, 256);
		// Port_Ready ends up holding only the result of GetCommState; on failure the Win32 error
		// code is returned.
		Port_Ready = Module.GetCommState(hPort, dcb);
		if (Port_Ready == 0)
		{
			uint ie = Module.GetLastError();
			function_return = ie;
		}
		else
		{
			// Keeps the port's own line settings before they are overwritten.
			default_BaudRate = (int)dcb->BaudRate;
			default_Parity = dcb->Parity;
			default_ByteSize = dcb->ByteSize;
			default_StopBits = dcb->StopBits;

			// XON is ASCII DC1 (17) and XOFF is DC3 (19).
			dcb->XoffChar = 19;
			dcb->XoffLim = 512;
			dcb->XonChar = 17;
			dcb->XonLim = 2048;
			// Under the Win32 DCB bit layout, these masks clear fAbortOnError, CTS and DSR output
			// flow, set DTR control and RTS control to enabled (1), and set fBinary.
			dcb->Flags &= 0xFFFFBFFF;
			dcb->Flags &= 0xFFFFFFFB;
			dcb->Flags &= 0xFFFFFFF7;
			dcb->Flags &= 0xFFFFFFCF;
			dcb->Flags |= 0x00000010;
			dcb->Flags &= 0xFFFFCFFF;
			dcb->Flags |= 0x00001000;
			dcb->Flags |= 0x00000001;
			switch (mvar_Mode)
			{
				case ScaleType.THT_SC1:
					dcb->BaudRate = 9600;
					dcb->Parity = 0;
					dcb->ByteSize = 8;
					dcb->StopBits = 0;
					break;

				case ScaleType.AD_UC321PL_Mode_A:
					// 2400 baud, even parity (2), 7 data bits, one stop bit (0).
					dcb->BaudRate = 2400;
					dcb->Parity = 2;
					dcb->ByteSize = 7;
					dcb->StopBits = 0;
					break;

				case ScaleType.AD_UC321PL_Mode_B:
					dcb->BaudRate = 9600;
					dcb->Parity = 0;
					dcb->ByteSize = 8;
					// StopBits 2 means two stop bits.
					dcb->StopBits = 2;
					break;

				case ScaleType.AD_JL400_FairBanks_70_2453_4:
					dcb->BaudRate = 9600;
					dcb->Parity = 1;
					dcb->Parity = 0;
					dcb->StopBits = 0;
					dcb->ByteSize = 7;
					break;
				case ScaleType.BabyWeighII:
					dcb->BaudRate = 9600;
					dcb->Parity = 0;
					dcb->ByteSize = 8;
					dcb->StopBits = 0;
					break;

				// An unknown mode keeps the port's current line settings, changing only the flags
				// and XON/XOFF values set above.
				default:
					break;
			}
			Port_Ready = Module.SetCommState(hPort, dcb);
			if (Port_Ready == 0)
			{
				uint z = Module.GetLastError();
				function_return = z;
			}
			else
			{
				Port_Ready = Module.GetCommTimeouts(hPort, CommTimeouts);
				if (Port_Ready == 0)
				{
					uint v = Module.GetLastError();
					function_return = v;
				}
				else
				{
					// These per-byte and total timeouts are in milliseconds.
					CommTimeouts->ReadIntervalTimeout = 50;
					CommTimeouts->ReadTotalTimeoutConstant = 50;
					CommTimeouts->ReadTotalTimeoutMultiplier = 10;
					CommTimeouts->WriteTotalTimeoutConstant = 50;
					CommTimeouts->WriteTotalTimeoutMultiplier = 10;
					Port_Ready = Module.SetCommTimeouts(hPort, CommTimeouts);
					if (Port_Ready == 0)
					{
						uint ui = Module.GetLastError();
						function_return = ui;
					}
					else
					{
						// Codes 4, 6, 3 and 5 clear RTS, clear DTR, then set RTS and DTR, so both
						// lines drop and then rise.
						Module.EscapeCommFunction(hPort, 4);
						Module.EscapeCommFunction(hPort, 6);
						Module.EscapeCommFunction(hPort, 3);
						Module.EscapeCommFunction(hPort, 5);
						Debug.Write("Success\n");
						function_return = 0;
					}
				}
			}
		}
		// Returns 0 on success, otherwise the Win32 error code of the step that failed.
		return (int)function_return;
	}

	public unsafe void Shutdown_Port()
	{
		if (hPort != null)
		{
			Module.CloseHandle(hPort);
			hPort = null;
			// Blocks in 10 ms steps until other code clears IsConnected, so ScaleUnLoaded is
			// raised only after the connection is reported closed.
			while (IsConnected)
			{
				Thread.Sleep(10);
			}
			raise_ScaleUnLoaded();
		}
	}

}
}
