namespace Pelromex
{
    public static class Utils
    {
        public enum PanelModel
        {
            /// <summary>
            /// Enum values are implicit and follow declaration order starting at 0, so inserting or
            /// reordering members shifts the numbers of every later model.
            /// </summary>
            CE64T,
            CE16T,
            SOLUTION16,
            DEFENDER64,
            DEFENDER12,
            DEFENDER8,
            DEFENDER64T,
            DEFENDER_HYBRID,
            CE2N,
            CT_PRO,
            DEFENDER_WEB,
            DEFENDER_HYBRID_WEB,
            DEFENDER24,
            FR_832_PRO,        // Specialist 8-32
            FR_864_PRO,        // Specialist 8-64
            Unknown,
        }

        /// <summary>
        /// Unknown is pinned to 255 so it stays apart from the implicit 0-2 of the named families
        /// when new families are added.
        /// </summary>
        public enum PanelFamily
        {
            CE64,
            DEFENDER,
            CT,
            Unknown = 255
        }

        /// <summary>
        /// Only CE64T and CE16T count as multi-area; SOLUTION16 and CE2N share their family but
        /// return false.
        /// </summary>
        public static bool IsCentraleMultiarea(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.CE64T:
                case PanelModel.CE16T:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// FR_832_PRO and FR_864_PRO have no case here and fall to PanelFamily.Unknown, just like
        /// PanelModel.Unknown.
        /// </summary>
        public static PanelFamily GetFamigliaCentrale(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.CE64T:
                case PanelModel.CE16T:
                case PanelModel.SOLUTION16:
                case PanelModel.CE2N:
                    return PanelFamily.CE64;

                case PanelModel.DEFENDER64:
                case PanelModel.DEFENDER12:
                case PanelModel.DEFENDER8:
                case PanelModel.DEFENDER64T:
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_WEB:
                case PanelModel.DEFENDER_HYBRID_WEB:
                case PanelModel.DEFENDER24:
                    return PanelFamily.DEFENDER;

                case PanelModel.CT_PRO:
                    return PanelFamily.CT;

                default:
                    return PanelFamily.Unknown;
            }
        }

        /// <summary>
        /// Most names match the enum member, but some differ (CE2N gives "CE2N 416", the FR models
        /// give "Specialist" names), so callers must not parse the text back into a model.
        /// </summary>
        public static string GetModelloCentraleString(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.CE64T:
                    return "CE64T";

                case PanelModel.CE16T:
                    return "CE16T";

                case PanelModel.SOLUTION16:
                    return "SOLUTION16";

                case PanelModel.DEFENDER64:
                    return "DEFENDER64";

                case PanelModel.DEFENDER12:
                    return "DEFENDER12";

                case PanelModel.DEFENDER8:
                    return "DEFENDER8";

                case PanelModel.DEFENDER64T:
                    return "DEFENDER64T";

                case PanelModel.DEFENDER_HYBRID:
                    return "DEFENDER HYBRID";

                case PanelModel.DEFENDER_WEB:
                    return "DEFENDER WEB";

                case PanelModel.DEFENDER_HYBRID_WEB:
                    return "DEFENDER HYBRID WEB";

                case PanelModel.DEFENDER24:
                    return "DEFENDER24";

                case PanelModel.CE2N:
                    return "CE2N 416";

                case PanelModel.FR_832_PRO:
                    return "Specialist 8-32";

                case PanelModel.FR_864_PRO:
                    return "Specialist 8-64";
            }

            // Reached for PanelModel.Unknown and any value not listed above, so callers get an
            // empty string rather than an exception.
            return "";
        }

        public static bool Is_SPECIALIST(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.FR_832_PRO:
                case PanelModel.FR_864_PRO:
                    return true;
                default:
                    break;
            }
            return false;
        }

        /// <summary>
        /// DEFENDER_WEB is grouped with DEFENDER64T here, so a true result does not mean the model
        /// is exactly DEFENDER64T.
        /// </summary>
        public static bool Is_DEFENDER64T(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER64T:
                case PanelModel.DEFENDER_WEB:
                    return true;
                default:
                    break;
            }
            return false;
        }

        /// <summary>
        /// True for both the plain and the WEB hybrid variants.
        /// </summary>
        public static bool Is_DEFENDER_HYBRID(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_HYBRID_WEB:
                    return true;
                default:
                    break;
            }
            return false;
        }
    }
}
