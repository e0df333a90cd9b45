// Helpers the order print Fa_17_00 calls: CrystalFuncoes.DefinirParametros (one value as a report parameter's
// current values) and MemoryManagement.FlushMemory (frees the memory of the reports closed before).
using System;
using CrystalDecisions.Shared;

namespace financeiro
{
    public static class CrystalFuncoes
    {
        public static ParameterValues DefinirParametros(object valor)
        {
            var valores = new ParameterValues();
            valores.Add(new ParameterDiscreteValue { Value = valor });
            return valores;
        }
    }

    public static class MemoryManagement
    {
        public static void FlushMemory()
        {
            GC.Collect();
            GC.WaitForPendingFinalizers();
        }
    }
}
