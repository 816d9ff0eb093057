/*
 * Holds a short value alongside date, time, units and SN text; __dtor only suppresses
 * finalization.
 */
using System;

namespace GALROBEX
{
	public class GLData
	{
		public short Value;
		public GLData()
		{
		}
		public void __dtor()
		{
			GC.SuppressFinalize(this);
		}
		public string Date;
		public string Time;
		public string Units;
		public string SN;
	}
}
