/*
 * Four update priority levels whose underlying values run from Optional 0 to Critical 3.
 */
using System.Text.Json;
using MudBlazor;

namespace Administracion.Services
{
    public enum AndroidUpdatePriority
    {
        Optional,
        Recommended,
        Required,
        Critical
    }
}
