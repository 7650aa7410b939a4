// The alarm panel's stand-in: the STATUS and EVENT documents it sends.

using System.Linq;
using DevicesSupport.ControlPanel.Protocol;

namespace PanelStandIn
{
    /// <summary>
    /// The documents the panel sends, made from its state: the STATUS it pushes to the monitor, the
    /// EVENT of an arm or disarm, and the STATUS that answers a request.
    /// </summary>
    public static class PanelDocuments
    {
        /// <summary>The panel's status: every line with its states, and the areas in ST_TXT. Call it holding state.SyncRoot.</summary>
        public static STATUS Status(PanelState state, string panelAddress)
        {
            STATUS status = new STATUS();
            status.ST_CODE = StatusCodes.OK;
            status.ST_TXT = state.Summary();
            foreach (Line line in state.Lines)
            {
                LINE element = new LINE();
                element.NAME = line.Name;
                bool armed = state.IsLineArmed(line);
                bool alarm = state.IsLineInAlarm(line);
                element.STATUS.Add(armed ? _STATUS.ARMED : _STATUS.UNARMED);
                element.STATUS.Add(line.Open ? _STATUS.OPEN : _STATUS.CLOSED);
                if (alarm)
                {
                    element.STATUS.Add(_STATUS.ALARMCONDITION);
                }
                else if (line.AlarmMemory)
                {
                    element.STATUS.Add(_STATUS.ALARMMEMORY);
                }
                status.LINE.Add(element);
            }
            status.FROM = new FROM();
            status.FROM.ADDRESS = panelAddress;
            status.FROM.DEVICE_TYPE = FROMDEVICE_TYPE.FR_CE_A1_L64_Defender64T;
            return status;
        }

        /// <summary>The event of an arm (START) or a disarm (FINISH).</summary>
        public static EVENT Event(ArmOperation operation)
        {
            EVENT ev = new EVENT();
            ev.EVENT_STATUS = operation.On ? EVENTEVENT_STATUS.START : EVENTEVENT_STATUS.FINISH;
            OPERATION op = new OPERATION();
            op.TYPE = operation.Total ? OPERATIONTYPE.TOTAL_USE : OPERATIONTYPE.PARTIAL_USE;
            op.OPERATION_STATUS = operation.On ? OPERATIONOPERATION_STATUS.ON : OPERATIONOPERATION_STATUS.OFF;
            op.OPERATION_STATUSSpecified = true;
            op.SOURCE = SOURCE.NETWORK;
            op.SOURCESpecified = true;
            op.AREA = new AREA();
            op.AREA.NUMBER = (sbyte)operation.AreaNumber;
            op.AREA.NAME = operation.AreaName;
            ev.EVENT_TYPE = op;
            return ev;
        }

        /// <summary>The answer to a request.</summary>
        public static STATUS Result(PanelResult result, FROM from)
        {
            STATUS status = new STATUS();
            status.ST_CODE = result.Code;
            status.ST_TXT = result.Text;
            status.FROM = from;
            return status;
        }

        public static SESSION SessionResult(PanelResult result)
        {
            SESSION session = new SESSION();
            session.STATUS.Add(Result(result, null));
            return session;
        }
    }
}
