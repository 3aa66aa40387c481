/*
 * Defines the integer child-type codes for sync keys. IsChildKey is true for -1, 0 or 1, including
 * NotAChild, and false for any other value such as 2.
 */
using System.Linq;

namespace brateRo.Common.Interfaces.Constants
{
    public class ChildKeyType
    {
        public const int NotAChild = -1;
        public const int Note = 0;
        public const int Attachment = 1;

        public static bool IsChildKey(int value)
        {
            var keyTypes = new[] { NotAChild, Note, Attachment };

            return keyTypes.Any(keyType => keyType == value);
        }
    }
}
