namespace RS232
{
	public class ListValue
	{
		private string mvar_Value;
		private string mvar_Text;
		/// <summary>
		/// Argument order is text then value, the reverse of the field order, so callers must pass
		/// display text first.
		/// </summary>
		public ListValue(string Text, string Value)
		{
			mvar_Value=Value;
			mvar_Text=Text;
		}
		/// <summary>
		/// The Home Unit's message queues pass a third part, which nothing reads.
		/// </summary>
		public ListValue(string Text, string Value, string Tag) : this(Text, Value)
		{
		}
		public string Text
		{
			get
			{
				var tempLocal = mvar_Text;
				return tempLocal;
			}
			set
			{
				mvar_Text=value;
			}
		}
		public string Value
		{
			get
			{
				var tempLocal2 = mvar_Value;
				return tempLocal2;
			}
			set
			{
				mvar_Value=value;
			}
		}
	}
}
