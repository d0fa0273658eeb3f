using System;
using System.Reflection;
using Xunit;

// The forms share static state and one display: tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace EFatura.Tests
{
    /// <summary>
    /// Reaches the forms' designer fields and handlers, which are private, and points the
    /// program's connections at this machine.
    /// </summary>
    static class Ortam
    {
        public static void Hazirla()
        {
            frmGiris.connStringTicariSistemAna = "server=127.0.0.1,1;uid=sa;pwd=sa;Connect Timeout=1;database=NORVELIA";
            frmGiris.connStringTicariSistem = "server=127.0.0.1,1;uid=sa;pwd=sa;Connect Timeout=1;database=EFATURA";
        }

        public static T Alan<T>(object nesne, string ad)
        {
            return (T)nesne.GetType().GetField(ad, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(nesne);
        }

        public static void Cagir(object nesne, string ad, params object[] degerler)
        {
            nesne.GetType().GetMethod(ad, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(nesne, degerler);
        }
    }
}
