/*
 * Action labels for sync log records, covering item operations such as Add, Update, Delete and
 * Convert as well as process steps. StartSync, EndSync and GetSetting hold text with a space,
 * unlike their member names.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public sealed class SyncActions
    {
        public const string Add = "Add";

        public const string Update = "Update";

        public const string Delete = "Delete";

        public const string Convert = "Convert";

        public const string StartSync = "Start sync";

        public const string EndSync = "End sync";

        public const string Parse = "Parse";

        public const string Load = "Load";

        public const string Cast = "Cast";

        public const string GetSetting = "Get setting";

        public const string Initialization = "Initialization";
    }
}
