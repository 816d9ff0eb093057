/*
 * Declares UTILS, an empty class holding no state or behaviour.
 */
namespace MELBERIX
{
	public class UTILS
	{
		public UTILS()
		{
		}
	}
}
