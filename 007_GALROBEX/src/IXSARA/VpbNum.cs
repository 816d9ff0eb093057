/*
 * Pairs a short reading with a status byte.
 */
namespace IXSARA
{
    public class VpbNum
    {
        public short Value;
        public byte Status;
    }
}
