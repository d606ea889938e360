// Fires _IEllemexEvents notifications into the library's _IEllemexEvents_SinkHelper the way the
// engine would, without COM: a stand-in engine holds the sink by its interface, passes its own
// values by ref and reads back what the caller's delegates answered.
using System;
using TorsaVel;

class EngineStandIn
{
    readonly _IEllemexEvents sink;
    public EngineStandIn(_IEllemexEvents sink) { this.sink = sink; }

    public ELLEMEX_RESPONSE AutoInsert(ELLEMEX_RESPONSE initial) { var r = initial; sink.OnAutoInsert(ref r); return r; }
    public ELLEMEX_RESPONSE Overburn(ELLEMEX_RESPONSE initial) { var r = initial; sink.OnOverburn(ref r); return r; }
    public string TempSpace(string current) { var dir = current; sink.OnTempSpace(current, null, null, ref dir); return dir; }
    public ELLEMEX_RESPONSE RoboMessage(string text) { var r = (ELLEMEX_RESPONSE)0; sink.OnRoboMoveUserMessage(ROBOUSERMESSAGETYPE.RUMT_QUESTION, text, ref r); return r; }
}

static class Program
{
    static void Main()
    {
        // The constructor is internal (in an interop assembly only the event provider makes sinks).
        var sink = (_IEllemexEvents_SinkHelper)Activator.CreateInstance(typeof(_IEllemexEvents_SinkHelper), nonPublic: true);
        var engine = new EngineStandIn(sink);

        sink.m_OnAutoInsertDelegate = (ref ELLEMEX_RESPONSE r) => r = (ELLEMEX_RESPONSE)2;
        sink.m_OnTempSpaceDelegate = (string dir, IInt64 free, IInt64 needed, out string newDir) => newDir = "/tmp/burn";
        sink.m_OnRoboMoveUserMessageDelegate = (ROBOUSERMESSAGETYPE type, string text, ref ELLEMEX_RESPONSE r) =>
        {
            Console.WriteLine("  handler saw {0}: \"{1}\"", type, text);
            r = (ELLEMEX_RESPONSE)1;
        };

        Console.WriteLine("OnAutoInsert: engine passed 0, delegate answered {0}", (int)engine.AutoInsert((ELLEMEX_RESPONSE)0));
        Console.WriteLine("OnOverburn: engine passed 7, no delegate, engine keeps {0}", (int)engine.Overburn((ELLEMEX_RESPONSE)7));
        Console.WriteLine("OnTempSpace: engine passed C:\\Temp, delegate answered {0}", engine.TempSpace(@"C:\Temp"));
        Console.WriteLine("OnRoboMoveUserMessage:");
        Console.WriteLine("  delegate answered {0}", (int)engine.RoboMessage("Insert a blank disc"));
    }
}
