Imports GALLELIX

' Maintenance screens that a bare menu form became because a job of the first commit reads what
' only they write.
Public Class MantenimientoTests

    ' Empresa › Crear makes a second company (next directory, its database through
    ' PrParametros /CREAROBDC); the transfer to another branch then opens and offers it as the
    ' destination (cmblocal2); Eliminar takes it off the list again.
    <Fact>
    Public Sub EmpresaCreadaEnCrearEsElLocalDeLaTransferencia()
        Dim m = Entorno.Menu()
        m.CrearToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrEmpCrear
        Dim directorio = f.txtdirectorio.Text
        Assert.Equal(Format(Val(Entorno.Sql("GALLELIX", "select max(directorio) from empresas")) + 1, "000"), directorio)
        Entorno.Bash("mariadb --protocol=tcp -h 127.0.0.1 -P " & Entorno.Puerto & " -u root -e 'drop database if exists GALLELIX" & directorio & "'")
        f.txtnombre.Text = "SUCURSAL NORTE"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Empresa creada en el directorio " & directorio))
        End Using
        Try
            Assert.True(Dialogos.Esperar(Function() Entorno.Sql("GALLELIX", "select count(*) from information_schema.tables where table_schema=@p0 and table_name='productos'", "gallelix" & directorio) > 0, 60000), "no se creo la base de la empresa")
            Assert.Equal(Format(Val(directorio) + 1, "000"), f.txtdirectorio.Text)
            ' A typed directory that has a company is refused.
            f.txtdirectorio.Text = directorio : f.txtnombre.Text = "SUCURSAL SUR"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(s) s.Contains("Ya existe una empresa en el directorio " & directorio))
            End Using
            Using d As New Dialogos()
                m.ToolStripMenuItem32.PerformClick()
            End Using
            Dim t = GALLELIX.My.MyProject.Forms.FrmProdTraspasoentrelocal
            Assert.True(t.Visible)
            t.cmblocal2.SelectedItem = "SUCURSAL NORTE"
            Assert.Equal("De:" & EMPRESAACTUAL & " A: SUCURSAL NORTE", t.txtconcep1.Text)
            t.Close()
        Finally
            Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value = directorio)
            f.DataGridView1.CurrentCell = fila.Cells(0)
            Manejar(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(0, fila.Index))
            Assert.Equal("SUCURSAL NORTE", f.txtnombre.Text)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
            End Using
            f.Close()
        End Try
        Assert.Equal(0L, CLng(Entorno.Sql("GALLELIX", "select count(*) from empresas where directorio=@p0", directorio)))
    End Sub

    ' The purchase's card receipt and the sale's lock: a COMBINADO sale paid with a card (5% commission, 1% income tax
    ' withheld) is collected in Ventas › Clientes › Cobros con tarjeta into a bank: one balanced entry
    ' CBTAR-<diario> (bank the net, commission and its VAT, the withholding, against the card's
    ' account); the sale reloaded says it is accredited and stays locked, and the purchase's F1 on
    ' the card receipt takes the card's RUC and the commission.
    <Fact>
    Public Sub CobroDeTarjetaAcreditaLaVentaYDaLaComisionALaCompra()
        Dim v = VentasTests.AbrirVenta()
        Entorno.Empresa("delete from cuentas where cuenta='1.01.02.97'")
        ContabilidadTests.CuentaNueva("1.01.02.97", "TARJETAS POR COBRAR", "M", "ACTIVO")
        ClientesBancosTests.BancoNuevo("CTB", "BANCO COBROS", "1.01.01.02", "777")
        Dim m = Entorno.Menu()
        m.ToolStripMenuItem20.PerformClick()
        Dim t = GALLELIX.My.MyProject.Forms.FrmBancoTarjCred
        t.txtnombre.Text = "TARJETA COBRO" : t.txtruc.Text = "1790011100001" : t.txtcuenta.Text = "1.01.02.97" : t.txtcomision.Text = "5" : t.txtretrenta.Text = "1"
        Using d As New Dialogos()
            t.Button1.PerformClick()
        End Using
        t.Close()
        Dim p = Entorno.Parametros()
        p.txtcomisiontarjeta.Text = "5.02.01.12" : p.txtctaretrtav.Text = "1.01.05.02" : p.txtctavaliva.Text = "1.01.05.01"
        Using d As New Dialogos()
            Pulsar(p.Button3)
            Pulsar(p.Button1)
        End Using
        p.Close()

        Dim numero = v.txtnumero.Text
        VentasTests.VentaConTarjeta(v, "TARJETA COBRO")

        m.ToolStripMenuItem10.PerformClick()
        Dim c = GALLELIX.My.MyProject.Forms.FrmClixCobrarTarj
        Using d As New Dialogos(Elegir("TARJETA COBRO"))
            Tecla(c.txttarjeta, Keys.F1)
        End Using
        Dim fila = c.g.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(1).Value = numero)
        Assert.Equal({11.2, 0.56, 0.07, 0.1, 0.0}, Enumerable.Range(4, 5).Select(Function(i) CDbl(fila.Cells(i).Value)).ToArray())
        fila.Cells(0).Value = True
        Using d As New Dialogos(Elegir("CTB"))
            Tecla(c.txtbanco, Keys.F1)
        End Using
        Assert.Equal("1.01.01.02", c.txtcuentabanco.Text)
        c.txtdocumento.Text = "DEP-555"
        Dim referencia As String
        Using d As New Dialogos()
            c.Button1.PerformClick()
            referencia = d.Textos.Select(Function(x) Text.RegularExpressions.Regex.Match(x, "CBTAR-\d{9}").Value).Single(Function(x) x <> "")
        End Using
        Assert.Equal(0, c.g.Rows.Count)
        c.Close()
        Assert.Equal(0.0, Math.Round(CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", referencia)), 2))
        Assert.Equal(10.47, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='1.01.01.02'", referencia)))
        Assert.Equal(-11.2, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='1.01.02.97'", referencia)))

        v.txtnumero.Text = numero
        Using d As New Dialogos(VentasTests.Clave)
            Tecla(v.txtnumero, Keys.Enter)
            Assert.Contains(d.Textos, Function(x) x.Contains("Esta factura es con tarjeta de credito y esta acreditada con fecha " & CStr(Date.Today) & " con el asiento contable N." & Mid(referencia, 7).TrimStart("0"c)))
        End Using
        Assert.False(v.Button1.Enabled)

        Using d As New Dialogos()
            m.FacturaToolStripMenuItem.PerformClick()
        End Using
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        Using d As New Dialogos(Elegir(referencia))
            Tecla(f.TXTNUMRECIBOTARJETA, Keys.F1)
            Assert.Contains(d.Textos, Function(x) x.Contains("Num Documento: DEP-555"))
        End Using
        Assert.Equal("1790011100001", f.txtruc.Text)
        Assert.Equal("COMISION CON IVA: 0.56 SIN IVA: 0 IVA: 0.07", f.txtconcepto.Text)
        f.Close()
    End Sub
End Class
