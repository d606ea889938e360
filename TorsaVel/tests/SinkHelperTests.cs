/*
 * Checks that the sink hands each engine call to its delegate field and that ref arguments carry
 * the answers back. Each test makes a fresh sink, sets delegates, calls it through the
 * _IEllemexEvents interface and then inspects the variables it passed.
 */
using System;
using TorsaVel;
using Xunit;

public class SinkHelperTests
{
    // The constructor is internal; only the (absent) event provider would call it.
    static _IEllemexEvents_SinkHelper NewSink() =>
        (_IEllemexEvents_SinkHelper)Activator.CreateInstance(typeof(_IEllemexEvents_SinkHelper), nonPublic: true);

    [Fact]
    public void DelegateAnswersThroughRefArgument()
    {
        var sink = NewSink();
        sink.m_OnAutoInsertDelegate = (ref ELLEMEX_RESPONSE r) => r = (ELLEMEX_RESPONSE)2;
        sink.m_OnWaitCDDelegate = (ref ELLEMEX_WAITCD_TYPE t, ref string text) => { t = (ELLEMEX_WAITCD_TYPE)5; text = "new"; };
        sink.m_OnTempSpaceDelegate = (string dir, IInt64 free, IInt64 needed, out string newDir) => newDir = dir + "/sub";
        // Calling through the interface variable uses the same members the engine uses.
        _IEllemexEvents engine = sink;

        var response = (ELLEMEX_RESPONSE)0;
        engine.OnAutoInsert(ref response);
        Assert.Equal((ELLEMEX_RESPONSE)2, response);

        var type = (ELLEMEX_WAITCD_TYPE)1;
        var msg = "old";
        engine.OnWaitCD(ref type, ref msg);
        Assert.Equal((ELLEMEX_WAITCD_TYPE)5, type);
        Assert.Equal("new", msg);

        var tempDir = "engine";
        // The delegate's out parameter overwrites "engine", so the result comes only from dir:
        // "/tmp" + "/sub" gives "/tmp/sub".
        engine.OnTempSpace("/tmp", null, null, ref tempDir);
        Assert.Equal("/tmp/sub", tempDir);
    }

    [Fact]
    public void NoDelegateLeavesEngineValue()
    {
        _IEllemexEvents engine = NewSink();

        var response = (ELLEMEX_RESPONSE)7;
        var problems = (ELLEMEX_AUDIO_PROBLEMS)3;
        engine.OnAutoInsert(ref response);
        // response is still 7 here and stays unchanged, since no delegate reads or writes it.
        engine.OnAudioProblems(ref problems, ref response);
        Assert.Equal((ELLEMEX_RESPONSE)7, response);
        Assert.Equal((ELLEMEX_AUDIO_PROBLEMS)3, problems);

        var tempDir = "engine";
        engine.OnTempSpace("/tmp", null, null, ref tempDir);
        Assert.Equal("engine", tempDir);

        // There is no assert; the test passes as long as the null check keeps this call from
        // throwing.
        engine.OnRestart(); // argument-less notifications with no delegate do nothing
    }
}
