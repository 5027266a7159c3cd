/*
 * Settings for PribeRelApiClient; Timeout is in seconds, and ApiKey is exchanged for a token.
 */
namespace NorreDex
{
    class PribeRelApiSettings
    {
        internal string Endpoint { get; set; }

        internal string ApiKey { get; set; }

        internal int Timeout { get; set; }
    }
}
