Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class Arrays

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CoDWaWModLauncher.Arrays", GetType(Arrays).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Ambiente() As String
            Get
                Return ResourceManager.GetString("Ambiente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_astronave() As String
            Get
                Return ResourceManager.GetString("Ambiente_astronave", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_campagna() As String
            Get
                Return ResourceManager.GetString("Ambiente_campagna", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_caserma() As String
            Get
                Return ResourceManager.GetString("Ambiente_caserma", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_cemetery() As String
            Get
                Return ResourceManager.GetString("Ambiente_cemetery", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_christmas() As String
            Get
                Return ResourceManager.GetString("Ambiente_christmas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_city() As String
            Get
                Return ResourceManager.GetString("Ambiente_city", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_cucina() As String
            Get
                Return ResourceManager.GetString("Ambiente_cucina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_deserto() As String
            Get
                Return ResourceManager.GetString("Ambiente_deserto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_egypt() As String
            Get
                Return ResourceManager.GetString("Ambiente_egypt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_fabbrica() As String
            Get
                Return ResourceManager.GetString("Ambiente_fabbrica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_fabbricati_con_esterno() As String
            Get
                Return ResourceManager.GetString("Ambiente_fabbricati_con_esterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_fantascienza() As String
            Get
                Return ResourceManager.GetString("Ambiente_fantascienza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_fantasy() As String
            Get
                Return ResourceManager.GetString("Ambiente_fantasy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_fast_food() As String
            Get
                Return ResourceManager.GetString("Ambiente_fast_food", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_fognature() As String
            Get
                Return ResourceManager.GetString("Ambiente_fognature", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_foresta() As String
            Get
                Return ResourceManager.GetString("Ambiente_foresta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_future() As String
            Get
                Return ResourceManager.GetString("Ambiente_future", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_game() As String
            Get
                Return ResourceManager.GetString("Ambiente_game", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_guerra_mondiale() As String
            Get
                Return ResourceManager.GetString("Ambiente_guerra_mondiale", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_historical() As String
            Get
                Return ResourceManager.GetString("Ambiente_historical", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_hospital() As String
            Get
                Return ResourceManager.GetString("Ambiente_hospital", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_house() As String
            Get
                Return ResourceManager.GetString("Ambiente_house", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_isola() As String
            Get
                Return ResourceManager.GetString("Ambiente_isola", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_manga() As String
            Get
                Return ResourceManager.GetString("Ambiente_manga", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_manicomio() As String
            Get
                Return ResourceManager.GetString("Ambiente_manicomio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_mappa_cod() As String
            Get
                Return ResourceManager.GetString("Ambiente_mappa_cod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_mappa_css() As String
            Get
                Return ResourceManager.GetString("Ambiente_mappa_css", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_modern() As String
            Get
                Return ResourceManager.GetString("Ambiente_modern", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_mostri() As String
            Get
                Return ResourceManager.GetString("Ambiente_mostri", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_movie() As String
            Get
                Return ResourceManager.GetString("Ambiente_movie", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_nave() As String
            Get
                Return ResourceManager.GetString("Ambiente_nave", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_other() As String
            Get
                Return ResourceManager.GetString("Ambiente_other", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_pirati() As String
            Get
                Return ResourceManager.GetString("Ambiente_pirati", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_psychedelic() As String
            Get
                Return ResourceManager.GetString("Ambiente_psychedelic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_supereroi() As String
            Get
                Return ResourceManager.GetString("Ambiente_supereroi", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_swamp() As String
            Get
                Return ResourceManager.GetString("Ambiente_swamp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_torre() As String
            Get
                Return ResourceManager.GetString("Ambiente_torre", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ambiente_western() As String
            Get
                Return ResourceManager.GetString("Ambiente_western", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Armi_personalizzate() As String
            Get
                Return ResourceManager.GetString("Armi_personalizzate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Bonus() As String
            Get
                Return ResourceManager.GetString("Bonus", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Bonus_many() As String
            Get
                Return ResourceManager.GetString("Bonus_many", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Bonus_no() As String
            Get
                Return ResourceManager.GetString("Bonus_no", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Bonus_normal() As String
            Get
                Return ResourceManager.GetString("Bonus_normal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Cani() As String
            Get
                Return ResourceManager.GetString("Cani", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Cassa() As String
            Get
                Return ResourceManager.GetString("Cassa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Descrizione() As String
            Get
                Return ResourceManager.GetString("Descrizione", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Difficolta() As String
            Get
                Return ResourceManager.GetString("Difficolta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Difficolta_easy() As String
            Get
                Return ResourceManager.GetString("Difficolta_easy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Difficolta_hard() As String
            Get
                Return ResourceManager.GetString("Difficolta_hard", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Difficolta_hell() As String
            Get
                Return ResourceManager.GetString("Difficolta_hell", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Difficolta_normal() As String
            Get
                Return ResourceManager.GetString("Difficolta_normal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dimensione() As String
            Get
                Return ResourceManager.GetString("Dimensione", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dimensione_big() As String
            Get
                Return ResourceManager.GetString("Dimensione_big", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dimensione_normal() As String
            Get
                Return ResourceManager.GetString("Dimensione_normal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dimensione_small() As String
            Get
                Return ResourceManager.GetString("Dimensione_small", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dimensione_very_big() As String
            Get
                Return ResourceManager.GetString("Dimensione_very_big", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property End_game() As String
            Get
                Return ResourceManager.GetString("End_game", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Gun_mode() As String
            Get
                Return ResourceManager.GetString("Gun_mode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Immagine() As String
            Get
                Return ResourceManager.GetString("Immagine", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Link() As String
            Get
                Return ResourceManager.GetString("Link", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Miglioramento() As String
            Get
                Return ResourceManager.GetString("Miglioramento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString("No", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Porte() As String
            Get
                Return ResourceManager.GetString("Porte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Porte_less() As String
            Get
                Return ResourceManager.GetString("Porte_less", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Porte_many() As String
            Get
                Return ResourceManager.GetString("Porte_many", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Porte_normal() As String
            Get
                Return ResourceManager.GetString("Porte_normal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pozioni() As String
            Get
                Return ResourceManager.GetString("Pozioni", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pozioni_many() As String
            Get
                Return ResourceManager.GetString("Pozioni_many", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pozioni_no() As String
            Get
                Return ResourceManager.GetString("Pozioni_no", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pozioni_normal() As String
            Get
                Return ResourceManager.GetString("Pozioni_normal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Quest() As String
            Get
                Return ResourceManager.GetString("Quest", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelezionaOpzione() As String
            Get
                Return ResourceManager.GetString("SelezionaOpzione", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Si() As String
            Get
                Return ResourceManager.GetString("Si", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Single_player() As String
            Get
                Return ResourceManager.GetString("Single_player", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Soul_Box() As String
            Get
                Return ResourceManager.GetString("Soul_Box", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Teleport() As String
            Get
                Return ResourceManager.GetString("Teleport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ultima_visita() As String
            Get
                Return ResourceManager.GetString("Ultima_visita", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Visite() As String
            Get
                Return ResourceManager.GetString("Visite", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
