// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Prompts and the user's answers: each prompt prints "? prompt" to standard output, and each
// answer is one line read from standard input when asked (or from a command's own text, see SendCommand).
using System;
using System.Collections.Generic;
using AutoCAD;

namespace AcadStub
{
    static class Io
    {
        /// <summary>Console.Out at the time, so that a redirection (Console.SetOut) takes effect.</summary>
        internal static void Print(string line) => Console.Out.WriteLine(line);

        /// <summary>A message on one line.</summary>
        internal static string Clean(string text) =>
            string.Join(" ", (text ?? "").Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries)).TrimEnd();
    }

    public class Utility : AcadUtility
    {
        internal Document Doc;
        /// <summary>Answers typed along with a command; asked for first while it runs.</summary>
        internal Queue<string> Answers;
        int bits;
        string input = "";

        /// <summary>Prints the prompt and reads the answer; null at the end of input.</summary>
        internal string Ask(string prompt)
        {
            Prompt(prompt);
            return Answers != null && Answers.Count > 0 ? Answers.Dequeue() : Console.In.ReadLine();
        }

        /// <summary>Applies to the next Get* call only; bit 128 lets any text end it.</summary>
        public void InitializeUserInput(int Bits, object KeyWordList = null) => bits = Bits;

        /// <summary>The text that ended the last Get* call.</summary>
        public string GetInput() => input;

        public double AngleFromXAxis(object StartPoint, object EndPoint)
        {
            var a = Geo.Pt(StartPoint);
            var b = Geo.Pt(EndPoint);
            return Geo.Norm(Math.Atan2(b[1] - a[1], b[0] - a[0]));
        }

        public object GetPoint(object Point = null, object Prompt = null) => AskPoint(Prompt);

        /// <summary>Picks the entity nearest to the answered point.</summary>
        public void GetEntity(out object Object, out object PickedPoint, object Prompt = null)
        {
            var p = AskPoint(Prompt);
            Object = Doc.Nearest(p, e => true) ?? throw Err.Cancel();
            PickedPoint = p;
        }

        public void Prompt(string Message) => Io.Print(("? " + Io.Clean(Message)).TrimEnd());

        /// <summary>An empty line or the end of input cancels; other text is asked again, or with
        /// bit 128 set ends the call with the keyword error and becomes GetInput's text.</summary>
        double[] AskPoint(object prompt)
        {
            int allowed = bits;
            bits = 0;
            while (true)
            {
                var answer = Ask(prompt as string ?? "");
                if (string.IsNullOrWhiteSpace(answer)) { input = ""; throw Err.Cancel(); }
                var p = Geo.ParsePoint(answer);
                if (p != null) return p;
                if ((allowed & 128) != 0) { input = answer.Trim(); throw Err.Keyword(); }
            }
        }
    }
}
