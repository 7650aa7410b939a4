namespace PanelStandIn
{
    /// <summary>
    /// The ST_CODE values the stand-in answers with, and the texts that are the same whatever was
    /// sent. Other texts are made from the request and the state.
    /// </summary>
    public static class StatusCodes
    {
        public const string OK = "0";
        public const string WRONG_CODE = "1";
        public const string UNKNOWN_SESSION = "2";
        public const string NOT_ALLOWED = "3";
        public const string BAD_REQUEST = "4";

        /// <summary>The text of a login refused for its panel code.</summary>
        public const string WRONG_CODE_TEXT = "Wrong panel code";
    }
}
