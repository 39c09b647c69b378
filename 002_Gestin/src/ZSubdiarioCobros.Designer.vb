Partial Friend Class ZSubdiarioCobros
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As ToolTip
    Friend WithEvents Tlb As ToolStrip
    Friend WithEvents _Tlb_A As ToolStripButton
    Friend WithEvents _Tlb_M As ToolStripButton
    Friend WithEvents _Tlb_B As ToolStripButton
    Friend WithEvents _Tlb_Info As ToolStripButton
    Friend WithEvents _Tlb_Impresion As ToolStripButton
    Friend WithEvents _Tlb_Recibo As ToolStripButton
    Friend WithEvents CbImp As ToolStripComboBox
    Friend WithEvents ChTodos As CheckBox
    Friend WithEvents ChAño As CheckBox
    Friend WithEvents Command1 As Button
    Friend WithEvents DGV As DataGridView

    'Diseño mínimo: barra de herramientas, filtros y la grilla con las columnas que leen los demás formularios.
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        ToolTip1 = New ToolTip(components)
        _Tlb_A = New ToolStripButton With {.Name = "_Tlb_A", .Text = "Agregar"}
        _Tlb_M = New ToolStripButton With {.Name = "_Tlb_M", .Text = "Modificar"}
        _Tlb_B = New ToolStripButton With {.Name = "_Tlb_B", .Text = "Eliminar"}
        _Tlb_Info = New ToolStripButton With {.Name = "_Tlb_Info", .Text = "Info"}
        _Tlb_Impresion = New ToolStripButton With {.Name = "_Tlb_Impresion", .Text = "Imprimir"}
        _Tlb_Recibo = New ToolStripButton With {.Name = "_Tlb_Recibo", .Text = "Recibo"}
        CbImp = New ToolStripComboBox With {.Name = "CbImp", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Tlb = New ToolStrip With {.Name = "Tlb"}
        Tlb.Items.AddRange(New ToolStripItem() {_Tlb_A, _Tlb_M, _Tlb_B, _Tlb_Info, _Tlb_Impresion, _Tlb_Recibo, CbImp})
        ChTodos = New CheckBox With {.Name = "ChTodos", .Text = "Todos los períodos", .Location = New Point(5, 30), .Width = 140}
        ChAño = New CheckBox With {.Name = "ChAño", .Text = "Todo el año", .Location = New Point(150, 30), .Width = 120}
        Command1 = New Button With {.Name = "Command1", .Text = "Salir", .Location = New Point(280, 28)}
        DGV = New DataGridView With {.Name = "DGV", .Location = New Point(5, 58), .Size = New Size(890, 420), .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        For Each Col As String In {"Num_op|Número", "Fecha_pago|Fecha", "Provee|Cliente", "Nombre|Forma de cobro", "Cheque|Valor", "Recibo|Recibo", "Importe|Importe",
                                   "Retiva|Ret. IVA", "RetGcias|Ret. Gcias.", "RetIb|Ret. IB", "RetSIJP|Ret. SIJP", "Total|Total", "Imputac|Imp.", "Cobra|Cobrador", "Cuit|CUIT", "ME|T.C.", "ObsPago|Observaciones"}
            Dim c As New DataGridViewTextBoxColumn With {.Name = "DGV" & Split(Col, "|")(0), .DataPropertyName = LCase(Split(Col, "|")(0)), .HeaderText = Split(Col, "|")(1)}
            DGV.Columns.Add(c)
        Next
        Controls.AddRange(New Control() {DGV, ChTodos, ChAño, Command1, Tlb})
        ClientSize = New Size(900, 485)
        KeyPreview = True
        Name = "ZSubdiarioCobros"
        Text = "Subdiario de cobranzas"
    End Sub

End Class
