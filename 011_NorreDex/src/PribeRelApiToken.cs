/*
 * Body of the token reply; GetApiToken reads only result, as the token.
 */
namespace NorreDex
{
    public class PribeRelApiToken
    {
        public string result { get; set; }
        public string exception { get; set; }
    }
}
