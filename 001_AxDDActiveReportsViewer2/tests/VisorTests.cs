using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Xunit;
using Interop = DDActiveReportsViewer2;

namespace AxDDActiveReportsViewer2.Tests
{
    // The viewer's ActiveX control can't be created under Mono (no COM), so these tests reach only
    // the wrapper's and the declarations' own code: the not-created error path, the multicaster that
    // turns the control's events into .NET events, and the connection-point provider.
    public class VisorTests
    {
        [Fact]
        public void SinElControlLosMiembrosLanzanInvalidActiveXState()
        {
            var visor = new AxARViewer2();
            Assert.Throws<AxHost.InvalidActiveXStateException>(() => visor.Zoom);
            Assert.Throws<AxHost.InvalidActiveXStateException>(() => visor.PrintReport(false));
        }

        [Fact]
        public void ElMulticasterLevantaLosEventosYDevuelveLosValoresPorReferencia()
        {
            var visor = new AxARViewer2();
            var vistos = new List<string>();
            visor.MouseDownEvent += (s, e) => { Assert.Same(visor, s); vistos.Add($"MouseDown {e.button} {e.shift} {e.x} {e.y}"); };
            visor.KeyDownEvent += (s, e) => { Assert.Same(visor, s); vistos.Add($"KeyDown {e.keyCode} {e.shift}"); e.keyCode = 0; };
            visor.hyperLink += (s, e) => { Assert.Same(visor, s); vistos.Add($"hyperLink {e.button} {e.link}"); e.link = "otro.rdf"; };
            visor._ErrorOld += (s, e) => { Assert.Same(visor, s); vistos.Add($"_ErrorOld {e.number} {e.description}"); e.cancelDisplay = true; };
            visor.ZoomChanged += (s, e) => { Assert.Same(visor, s); vistos.Add("ZoomChanged"); };

            Interop.IARViewerEvents eventos = new AxARViewer2EventMulticaster(visor);
            eventos.MouseDown(1, 2, 30, 40);
            short tecla = 65;
            eventos.KeyDown(ref tecla, 1);
            string enlace = "informe.rdf";
            eventos.hyperLink(1, ref enlace);
            eventos._ErrorOld(7, "sin datos", 0, "visor", "", 0, out bool cancelar);
            eventos.ZoomChanged();

            Assert.Equal(new[] { "MouseDown 1 2 30 40", "KeyDown 65 1", "hyperLink 1 informe.rdf", "_ErrorOld 7 sin datos", "ZoomChanged" }, vistos);
            Assert.Equal(0, tecla);
            Assert.Equal("otro.rdf", enlace);
            Assert.True(cancelar);
        }

        // A managed connection point in place of the control's: it keeps the sinks advised to it.
        class PuntoDeConexion : IConnectionPointContainer, IConnectionPoint
        {
            public Guid Pedido;
            public readonly Dictionary<int, Interop.IARViewerEvents> Sumideros = new Dictionary<int, Interop.IARViewerEvents>();
            public readonly List<int> Retirados = new List<int>();
            int ultimo;

            public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Pedido = riid; ppCP = this; }
            public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++ultimo; Sumideros.Add(ultimo, (Interop.IARViewerEvents)pUnkSink); }
            public void Unadvise(int dwCookie) { Retirados.Add(dwCookie); Sumideros.Remove(dwCookie); }
            public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotImplementedException();
            public void GetConnectionInterface(out Guid pIID) => throw new NotImplementedException();
            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => throw new NotImplementedException();
            public void EnumConnections(out IEnumConnections ppEnum) => throw new NotImplementedException();
        }

        [Fact]
        public void ElProveedorConectaUnSumideroPorManejadorYLoRetiraAlQuitarlo()
        {
            var punto = new PuntoDeConexion();
            var tipo = typeof(Interop.IARViewerEvents).Assembly.GetType("DDActiveReportsViewer2.IARViewerEvents_EventProvider");
            var proveedor = (Interop.IARViewerEvents_Event)Activator.CreateInstance(tipo, punto);
            var vistos = new List<string>();
            Interop.IARViewerEvents_KeyDownEventHandler tecla = (ref short codigo, short shift) => { vistos.Add($"KeyDown {codigo}"); codigo = 0; };
            Interop.IARViewerEvents_ZoomChangedEventHandler zoom = () => vistos.Add("ZoomChanged");
            proveedor.KeyDown += tecla;
            proveedor.ZoomChanged += zoom;

            Assert.Equal(typeof(Interop.IARViewerEvents).GUID, punto.Pedido);
            Assert.Equal(new[] { 1, 2 }, punto.Sumideros.Keys);
            short codigoTecla = 65;
            foreach (var sumidero in punto.Sumideros.Values) { sumidero.KeyDown(ref codigoTecla, 0); sumidero.ZoomChanged(); }
            Assert.Equal(new[] { "KeyDown 65", "ZoomChanged" }, vistos);
            Assert.Equal(0, codigoTecla);

            proveedor.KeyDown -= tecla;
            Assert.Equal(new[] { 1 }, punto.Retirados);
            Assert.Equal(new[] { 2 }, punto.Sumideros.Keys);

            ((IDisposable)proveedor).Dispose();
            Assert.Equal(new[] { 1, 2 }, punto.Retirados);
            Assert.Empty(punto.Sumideros);
        }
    }
}
