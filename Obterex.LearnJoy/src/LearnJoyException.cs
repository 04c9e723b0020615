/*
 * Error type LearnJoy throws for failed or unrecognized station replies.
 */
using System;

namespace Obterex.LearnJoy
{
    public class LearnJoyException : Exception
    {
        public LearnJoyException() : base() { }
        public LearnJoyException(string message) : base(message) { }
    }
}
