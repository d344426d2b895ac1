/*
 * Internal two-value enum in which Get is 0 and Post is 1.
 */
using System.Net.Http;
using System.Text.Json;

namespace Administracion.Services
{
    internal enum TipoAsync
    {
        Get,

        Post,
    }
}
