/*
 * Status strings for log entries. ErrorState's stored text is "Error", not its member name.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public sealed class Statuses
    {
        public const string Success = "Success";

        public const string Failure = "Failure";

        public const string Information = "Information";

        public const string ErrorState = "Error";

        public const string Warning = "Warning";
    }
}
