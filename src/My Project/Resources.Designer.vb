'------------------------------------------------------------------------------
' Strongly typed access to My Project/Resources.resx: the column headers (Spalte_*) and the
' menu and button images. The images are blank placeholders (Resources/Blank.png).
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Stockturnier.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Spalte_Platz() As String
            Get
                Return ResourceManager.GetString("Spalte_Platz")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Startnr() As String
            Get
                Return ResourceManager.GetString("Spalte_Startnr")
            End Get
        End Property

        Friend ReadOnly Property Spalte_StartnrLinks() As String
            Get
                Return ResourceManager.GetString("Spalte_StartnrLinks")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Verein() As String
            Get
                Return ResourceManager.GetString("Spalte_Verein")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Kreis() As String
            Get
                Return ResourceManager.GetString("Spalte_Kreis")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Bahn() As String
            Get
                Return ResourceManager.GetString("Spalte_Bahn")
            End Get
        End Property

        Friend ReadOnly Property Spalte_SpielNr() As String
            Get
                Return ResourceManager.GetString("Spalte_SpielNr")
            End Get
        End Property

        Friend ReadOnly Property Spalte_GegnerNr() As String
            Get
                Return ResourceManager.GetString("Spalte_GegnerNr")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Schuetze1() As String
            Get
                Return ResourceManager.GetString("Spalte_Schuetze1")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Schuetze2() As String
            Get
                Return ResourceManager.GetString("Spalte_Schuetze2")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Schuetze3() As String
            Get
                Return ResourceManager.GetString("Spalte_Schuetze3")
            End Get
        End Property

        Friend ReadOnly Property Spalte_Schuetze4() As String
            Get
                Return ResourceManager.GetString("Spalte_Schuetze4")
            End Get
        End Property

        Friend ReadOnly Property Spalte_SpielpunkteLinks() As String
            Get
                Return ResourceManager.GetString("Spalte_SpielpunkteLinks")
            End Get
        End Property

        Friend ReadOnly Property Spalte_SpielpunkteRechts() As String
            Get
                Return ResourceManager.GetString("Spalte_SpielpunkteRechts")
            End Get
        End Property

        Friend ReadOnly Property Spalte_StockpunkteLinks() As String
            Get
                Return ResourceManager.GetString("Spalte_StockpunkteLinks")
            End Get
        End Property

        Friend ReadOnly Property Spalte_StockpunkteRechts() As String
            Get
                Return ResourceManager.GetString("Spalte_StockpunkteRechts")
            End Get
        End Property

        Friend ReadOnly Property Spalte_StockDifferenz() As String
            Get
                Return ResourceManager.GetString("Spalte_StockDifferenz")
            End Get
        End Property

        Friend ReadOnly Property open() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveFile48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveFile48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Radierer48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Radierer48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GruenKreuz48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GruenKreuz48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ausgang48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ausgang48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stock"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stock60() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stock60"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print_46933() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print_46933"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pflaster1920() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pflaster1920"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
