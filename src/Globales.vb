' Keeps the tournament program's shared state and fixed data in one module whose public fields any
' form can read and write, and offers lookups over them. A plan key such as "13auf6" selects,
' through separate Select Case tables, the pairing array (GetSpiegel), the print arrays
' (GetPrintarray) and the number of games (GetAnzahlSpiele). Each of these shows a message box for
' an unknown key and returns Nothing or 0. Start-number lookups scan locStarter_Gesamt in order
' and return the first match. Check_valid tests numeric text against an inclusive range, and
' GetLogoImage loads a picture file, giving Nothing for a blank name or a failed load.
Option Explicit On
''' <summary>
''' Members of a VB module are shared and need no instance, so every field below is one value for
''' the whole program; field initializers run once, when the module is first used.
''' </summary>
Module Globales
    ''' <summary>
    ''' Text settings are stored as plain strings; nothing in this module validates or formats them,
    ''' so other code reads back exactly what a caller assigns.
    ''' </summary>
    Public Ueberschrift1 As String
    Public Ueberschrift2 As String
    Public Ueberschrift3 As String
    Public Ueberschrift4 As String
    Public Veranstalter As String
    Public WBL As String
    Public Schieri As String
    Public Rechenbuero As String
    ''' <summary>
    ''' In the shown code this is read only by the three file-name initializers below, which run
    ''' once at module initialization.
    ''' </summary>
    Public DateiKuerzel As String
    Public Startgeld As String
    ''' <summary>
    ''' These are plain counts with no check here; the lookups below take the plan key as a string,
    ''' not these numbers, so nothing in this module ties them to a table.
    ''' </summary>
    Public AnzahlBahnen As Integer
    Public AnzahlMannschaften As Integer
    Public Starter_Verein As String
    Public Programmversion As String = "(c) ObleTor-Stock V2.2.1"
    Public Data_file_path As String = ""
    ''' <summary>
    ''' Each name is built once when the module is initialized, from DateiKuerzel's value at that
    ''' moment. Assigning DateiKuerzel afterwards does not rebuild these strings, so a new name only
    ''' takes effect if these fields are assigned again.
    ''' </summary>
    Public Turn_Filename As String = DateiKuerzel & ".turxml"
    Public Starter_FileName As String = DateiKuerzel & ".stxml"
    Public BW_FileName As String = DateiKuerzel & ".bwxml"
    ''' <summary>
    ''' These are declared without New, so they hold their type's default until some code assigns
    ''' them, unlike the four fields further down that receive instances at initialization.
    ''' </summary>
    Public BW_Gesamt As Bewertung_Gesamt
    Public AW_summiert As Auswertungs_Daten
    Public myBW As BW_Daten
    ''' <summary>
    ''' File name and loaded picture are kept as separate pairs; GetLogoImage turns a name into an
    ''' Image but does not write these fields, so callers keep each pair in step themselves.
    ''' </summary>
    Public LogoFileName As String = Nothing
    Public ImageLogo As Image = Nothing
    Public LogoRFileName As String = Nothing
    Public ImageLogoR As Image = Nothing
    ''' <summary>
    ''' Several functions below take a parameter also called Spielplan, which hides this field
    ''' inside them; they work only on the value passed in.
    ''' </summary>
    Public Spielplan As String

    Public DataChanged As Boolean = False
    Public Initflag As Boolean = False

    Public UserError As Boolean = False

    ''' <summary>
    ''' These are created with New at module initialization, so they exist before any form runs.
    ''' locStarter_Gesamt is the collection every start-number lookup below iterates; it must yield
    ''' StarterDaten items and offer Count and Item.
    ''' </summary>
    Public PubTurnier As New TurnierDaten
    Public locStarter_Gesamt As New StarterGesamt
    Public locStarterListe_Gesamt As New Starterliste_Gesamt
    Public locBW_Gesamt As New Bewertung_Gesamt

    ''' <summary>
    ''' One dialog instance serves the whole program, so printer settings chosen through it stay on
    ''' the object for the next print.
    ''' </summary>
    Public pubPD As New System.Windows.Forms.PrintDialog

    ''' <summary>
    ''' The pairing table is read in groups of four strings: a label, two start numbers that meet,
    ''' and the one team absent from that block. In the label, the number after S counts the block
    ''' and the number after B the lane. The first group carries "SP15" instead of "S1B1", and 15
    ''' equals the number of blocks in this table. Example: group 0 is "SP15","1","14","15", so
    ''' teams 1 and 14 share lane 1 of block 1, and team 15 appears in none of block 1's seven
    ''' pairings.
    ''' </summary>
    Public Spiegel_15auf7() As String = {"SP15", "1", "14", "15", "S1B2", "13", "2", "15", "S1B3", "3", "12", "15", "S1B4", "11", "4", "15", "S1B5", "5", "10", "15", "S1B6", "9", "6", "15", "S1B7", "7", "8", "15",
                                     "S2B1", "15", "13", "14", "S2B2", "12", "1", "14", "S2B3", "2", "11", "14", "S2B4", "10", "3", "14", "S2B5", "4", "9", "14", "S2B6", "8", "5", "14", "S2B7", "6", "7", "14",
                                     "S3B1", "14", "12", "13", "S3B2", "11", "15", "13", "S3B3", "1", "10", "13", "S3B4", "9", "2", "13", "S3B5", "3", "8", "13", "S3B6", "7", "4", "13", "S3B7", "5", "6", "13",
                                     "S4B1", "13", "11", "12", "S4B2", "10", "14", "12", "S4B3", "15", "9", "12", "S4B4", "8", "1", "12", "S4B5", "2", "7", "12", "S4B6", "6", "3", "12", "S4B7", "4", "5", "12",
                                     "S5B1", "12", "10", "11", "S5B2", "9", "13", "11", "S5B3", "14", "8", "11", "S5B4", "7", "15", "11", "S5B5", "1", "6", "11", "S5B6", "5", "2", "11", "S5B7", "3", "4", "11",
                                     "S6B1", "11", "9", "10", "S6B2", "8", "12", "10", "S6B3", "13", "7", "10", "S6B4", "6", "14", "10", "S6B5", "15", "5", "10", "S6B6", "4", "1", "10", "S6B7", "2", "3", "10",
                                     "S7B1", "10", "8", "9", "S7B2", "7", "11", "9", "S7B3", "12", "6", "9", "S7B4", "5", "13", "9", "S7B5", "14", "4", "9", "S7B6", "3", "15", "9", "S7B7", "1", "2", "9",
                                     "S8B1", "9", "7", "8", "S8B2", "6", "10", "8", "S8B3", "11", "5", "8", "S8B4", "4", "12", "8", "S8B5", "13", "3", "8", "S8B6", "2", "14", "8", "S8B7", "15", "1", "8",
                                     "S9B1", "8", "6", "7", "S9B2", "5", "9", "7", "S9B3", "10", "4", "7", "S9B4", "3", "11", "7", "S9B5", "12", "2", "7", "S9B6", "1", "13", "7", "S9B7", "14", "15", "7",
                                     "S10B1", "7", "5", "6", "S10B2", "4", "8", "6", "S10B3", "9", "3", "6", "S10B4", "2", "10", "6", "S10B5", "11", "1", "6", "S10B6", "15", "12", "6", "S10B7", "13", "14", "6",
                                     "S11B1", "6", "4", "5", "S11B2", "3", "7", "5", "S11B3", "8", "2", "5", "S11B4", "1", "9", "5", "S11B5", "10", "15", "5", "S11B6", "14", "11", "5", "S11B7", "12", "13", "5",
                                     "S12B1", "5", "3", "4", "S12B2", "2", "6", "4", "S12B3", "7", "1", "4", "S12B4", "15", "8", "4", "S12B5", "9", "14", "4", "S12B6", "13", "10", "4", "S12B7", "11", "12", "4",
                                     "S13B1", "4", "2", "3", "S13B2", "1", "5", "3", "S13B3", "6", "15", "3", "S13B4", "14", "7", "3", "S13B5", "8", "13", "3", "S13B6", "12", "9", "3", "S13B7", "10", "11", "3",
                                     "S14B1", "3", "1", "2", "S14B2", "15", "4", "2", "S14B3", "5", "14", "2", "S14B4", "13", "6", "2", "S14B5", "7", "12", "2", "S14B6", "11", "8", "2", "S14B7", "9", "10", "2",
                                     "S15B1", "2", "15", "1", "S15B2", "14", "3", "1", "S15B3", "4", "13", "1", "S15B4", "12", "5", "1", "S15B5", "6", "11", "1", "S15B6", "10", "7", "1", "S15B7", "8", "9", "1"}

    ''' <summary>
    ''' With 14 teams on 7 lanes every team plays in each block, so the fourth entry of each group
    ''' is "x" instead of a resting team; 13 blocks of 7 lanes give 91 groups and 364 strings.
    ''' </summary>
    Public Spiegel_14auf7() As String = {"SP13", "1", "14", "x", "S1B2", "2", "13", "x", "S1B3", "3", "12", "x", "S1B4", "4", "11", "x", "S1B5", "5", "10", "x", "S1B6", "6", "9", "x", "S1B7", "7", "8", "x",
                                         "S2B1", "13", "3", "x", "S2B2", "12", "4", "x", "S2B3", "11", "5", "x", "S2B4", "10", "6", "x", "S2B5", "9", "7", "x", "S2B6", "14", "8", "x", "S2B7", "1", "2", "x",
                                         "S3B1", "5", "12", "x", "S3B2", "6", "11", "x", "S3B3", "7", "10", "x", "S3B4", "8", "9", "x", "S3B5", "2", "14", "x", "S3B6", "3", "1", "x", "S3B7", "4", "13", "x",
                                         "S4B1", "11", "7", "x", "S4B2", "10", "8", "x", "S4B3", "14", "9", "x", "S4B4", "2", "3", "x", "S4B5", "1", "4", "x", "S4B6", "13", "5", "x", "S4B7", "12", "6", "x",
                                         "S5B1", "9", "10", "x", "S5B2", "3", "14", "x", "S5B3", "4", "2", "x", "S5B4", "5", "1", "x", "S5B5", "6", "13", "x", "S5B6", "7", "12", "x", "S5B7", "8", "11", "x",
                                         "S6B1", "3", "4", "x", "S6B2", "2", "5", "x", "S6B3", "1", "6", "x", "S6B4", "13", "7", "x", "S6B5", "12", "8", "x", "S6B6", "11", "9", "x", "S6B7", "14", "10", "x",
                                         "S7B1", "6", "2", "x", "S7B2", "7", "1", "x", "S7B3", "8", "13", "x", "S7B4", "9", "12", "x", "S7B5", "10", "11", "x", "S7B6", "4", "14", "x", "S7B7", "5", "3", "x",
                                         "S8B1", "1", "8", "x", "S8B2", "13", "9", "x", "S8B3", "12", "10", "x", "S8B4", "14", "11", "x", "S8B5", "4", "5", "x", "S8B6", "3", "6", "x", "S8B7", "2", "7", "x",
                                         "S9B1", "10", "13", "x", "S9B2", "11", "12", "x", "S9B3", "5", "14", "x", "S9B4", "6", "4", "x", "S9B5", "7", "3", "x", "S9B6", "8", "2", "x", "S9B7", "9", "1", "x",
                                         "S10B1", "14", "12", "x", "S10B2", "5", "6", "x", "S10B3", "4", "7", "x", "S10B4", "3", "8", "x", "S10B5", "2", "9", "x", "S10B6", "1", "10", "x", "S10B7", "13", "11", "x",
                                         "S11B1", "7", "5", "x", "S11B2", "8", "4", "x", "S11B3", "9", "3", "x", "S11B4", "10", "2", "x", "S11B5", "11", "1", "x", "S11B6", "12", "13", "x", "S11B7", "6", "14", "x",
                                         "S12B1", "4", "9", "x", "S12B2", "3", "10", "x", "S12B3", "2", "11", "x", "S12B4", "1", "12", "x", "S12B5", "14", "13", "x", "S12B6", "6", "7", "x", "S12B7", "5", "8", "x",
                                         "S13B1", "11", "3", "x", "S13B2", "12", "2", "x", "S13B3", "13", "1", "x", "S13B4", "14", "7", "x", "S13B5", "8", "6", "x", "S13B6", "9", "5", "x", "S13B7", "10", "4", "x"}

    ''' <summary>
    ''' This follows the same layout as the 15-team table: group g (counted from 0) starts at index
    ''' 4*g, its block is g \ 6 + 1 and its lane is g Mod 6 + 1. Example: block 2, lane 3 gives g =
    ''' 1*6 + 2 = 8 and index 32, which holds "S2B3","2","9","12". So teams 2 and 9 meet, and team
    ''' 12 is the one left out of block 2.
    ''' </summary>
    Public Spiegel_13auf6() As String = {"SP13", "1", "12", "13", "S1B2", "11", "2", "13", "S1B3", "3", "10", "13", "S1B4", "9", "4", "13", "S1B5", "5", "8", "13", "S1B6", "7", "6", "13",
                                         "S2B1", "13", "11", "12", "S2B2", "10", "1", "12", "S2B3", "2", "9", "12", "S2B4", "8", "3", "12", "S2B5", "4", "7", "12", "S2B6", "6", "5", "12",
                                         "S3B1", "12", "10", "11", "S3B2", "9", "13", "11", "S3B3", "1", "8", "11", "S3B4", "7", "2", "11", "S3B5", "3", "6", "11", "S3B6", "5", "4", "11",
                                         "S4B1", "11", "9", "10", "S4B2", "8", "12", "10", "S4B3", "13", "7", "10", "S4B4", "6", "1", "10", "S4B5", "2", "5", "10", "S4B6", "4", "3", "10",
                                         "S5B1", "10", "8", "9", "S5B2", "7", "11", "9", "S5B3", "12", "6", "9", "S5B4", "5", "13", "9", "S5B5", "1", "4", "9", "S5B6", "3", "2", "9",
                                         "S6B1", "9", "7", "8", "S6B2", "6", "10", "8", "S6B3", "11", "5", "8", "S6B4", "4", "12", "8", "S6B5", "13", "3", "8", "S6B6", "2", "1", "8",
                                         "S7B1", "8", "6", "7", "S7B2", "5", "9", "7", "S7B3", "10", "4", "7", "S7B4", "3", "11", "7", "S7B5", "12", "2", "7", "S7B6", "1", "13", "7",
                                         "S8B1", "7", "5", "6", "S8B2", "4", "8", "6", "S8B3", "9", "3", "6", "S8B4", "2", "10", "6", "S8B5", "11", "1", "6", "S8B6", "13", "12", "6",
                                         "S9B1", "6", "4", "5", "S9B2", "3", "7", "5", "S9B3", "8", "2", "5", "S9B4", "1", "9", "5", "S9B5", "10", "13", "5", "S9B6", "12", "11", "5",
                                         "S10B1", "5", "3", "4", "S10B2", "2", "6", "4", "S10B3", "7", "1", "4", "S10B4", "13", "8", "4", "S10B5", "9", "12", "4", "S10B6", "11", "10", "4",
                                         "S11B1", "4", "2", "3", "S11B2", "1", "5", "3", "S11B3", "6", "13", "3", "S11B4", "12", "7", "3", "S11B5", "8", "11", "3", "S11B6", "10", "9", "3",
                                         "S12B1", "3", "1", "2", "S12B2", "13", "4", "2", "S12B3", "5", "12", "2", "S12B4", "11", "6", "2", "S12B5", "7", "10", "2", "S12B6", "9", "8", "2",
                                         "S13B1", "2", "13", "1", "S13B2", "12", "3", "1", "S13B3", "4", "11", "1", "S13B4", "10", "5", "1", "S13B5", "6", "9", "1", "S13B6", "8", "7", "1"}

    ''' <summary>
    ''' With an even team count again, all 12 teams play in each of the 11 blocks, and "x" fills the
    ''' fourth slot.
    ''' </summary>
    Public Spiegel_12auf6() As String = {"SP11", "1", "12", "x", "S1B2", "11", "2", "x", "S1B3", "3", "10", "x", "S1B4", "9", "4", "x", "S1B5", "5", "8", "x", "S1B6", "7", "6", "x",
                                         "S2B1", "12", "11", "x", "S2B2", "10", "1", "x", "S2B3", "2", "9", "x", "S2B4", "8", "3", "x", "S2B5", "4", "7", "x", "S2B6", "6", "5", "x",
                                         "S3B1", "11", "10", "x", "S3B2", "9", "12", "x", "S3B3", "1", "8", "x", "S3B4", "7", "2", "x", "S3B5", "3", "6", "x", "S3B6", "5", "4", "x",
                                         "S4B1", "10", "9", "x", "S4B2", "8", "11", "x", "S4B3", "12", "7", "x", "S4B4", "6", "1", "x", "S4B5", "2", "5", "x", "S4B6", "4", "3", "x",
                                         "S5B1", "9", "8", "x", "S5B2", "7", "10", "x", "S5B3", "11", "6", "x", "S5B4", "5", "12", "x", "S5B5", "1", "4", "x", "S5B6", "3", "2", "x",
                                         "S6B1", "8", "7", "x", "S6B2", "6", "9", "x", "S6B3", "10", "5", "x", "S6B4", "4", "11", "x", "S6B5", "12", "3", "x", "S6B6", "2", "1", "x",
                                         "S7B1", "12", "2", "x", "S7B2", "5", "3", "x", "S7B3", "4", "6", "x", "S7B4", "7", "9", "x", "S7B5", "10", "8", "x", "S7B6", "1", "11", "x",
                                         "S8B1", "11", "3", "x", "S8B2", "4", "12", "x", "S8B3", "7", "5", "x", "S8B4", "6", "8", "x", "S8B5", "9", "1", "x", "S8B6", "2", "10", "x",
                                         "S9B1", "10", "4", "x", "S9B2", "5", "11", "x", "S9B3", "12", "6", "x", "S9B4", "1", "7", "x", "S9B5", "8", "2", "x", "S9B6", "3", "9", "x",
                                         "S10B1", "9", "5", "x", "S10B2", "3", "1", "x", "S10B3", "2", "4", "x", "S10B4", "6", "10", "x", "S10B5", "11", "7", "x", "S10B6", "8", "12", "x",
                                         "S11B1", "6", "2", "x", "S11B2", "1", "5", "x", "S11B3", "8", "4", "x", "S11B4", "3", "7", "x", "S11B5", "10", "12", "x", "S11B6", "11", "9", "x"}

    ''' <summary>
    ''' Eleven teams on five lanes leave one team out per block, named in the fourth slot. Across
    ''' the 11 blocks the left-out team runs 11, 10, 9 down to 1, so each team sits out exactly
    ''' once.
    ''' </summary>
    Public Spiegel_11auf5() As String = {"SP11", "1", "10", "11", "S1B2", "9", "2", "11", "S1B3", "3", "8", "11", "S1B4", "7", "4", "11", "S1B5", "5", "6", "11",
                                         "S2B1", "11", "9", "10", "S2B2", "8", "1", "10", "S2B3", "2", "7", "10", "S2B4", "6", "3", "10", "S2B5", "4", "5", "10",
                                         "S3B1", "10", "8", "9", "S3B2", "7", "11", "9", "S3B3", "1", "6", "9", "S3B4", "5", "2", "9", "S3B5", "3", "4", "9",
                                         "S4B1", "9", "7", "8", "S4B2", "6", "10", "8", "S4B3", "11", "5", "8", "S4B4", "4", "1", "8", "S4B5", "2", "3", "8",
                                         "S5B1", "8", "6", "7", "S5B2", "5", "9", "7", "S5B3", "10", "4", "7", "S5B4", "3", "11", "7", "S5B5", "1", "2", "7",
                                         "S6B1", "7", "5", "6", "S6B2", "4", "8", "6", "S6B3", "9", "3", "6", "S6B4", "2", "10", "6", "S6B5", "11", "1", "6",
                                         "S7B1", "6", "4", "5", "S7B2", "3", "7", "5", "S7B3", "8", "2", "5", "S7B4", "1", "9", "5", "S7B5", "10", "11", "5",
                                         "S8B1", "5", "3", "4", "S8B2", "2", "6", "4", "S8B3", "7", "1", "4", "S8B4", "11", "8", "4", "S8B5", "9", "10", "4",
                                         "S9B1", "4", "2", "3", "S9B2", "1", "5", "3", "S9B3", "6", "11", "3", "S9B4", "10", "7", "3", "S9B5", "8", "9", "3",
                                         "S10B1", "3", "1", "2", "S10B2", "11", "4", "2", "S10B3", "5", "10", "2", "S10B4", "9", "6", "2", "S10B5", "7", "8", "2",
                                         "S11B1", "2", "11", "1", "S11B2", "10", "3", "1", "S11B3", "4", "9", "1", "S11B4", "8", "5", "1", "S11B5", "6", "7", "1"}

    ''' <summary>
    ''' Here the fourth slot of each group is "0" rather than "x", although all ten teams play in
    ''' every one of the 9 blocks; code reading the fourth slot therefore meets both placeholders
    ''' across the tables.
    ''' </summary>
    Public Spiegel_10auf5() As String = {"SP09", "1", "10", "0", "S1B2", "2", "9", "0", "S1B3", "3", "8", "0", "S1B4", "4", "7", "0", "S1B5", "5", "6", "0",
                                         "S2B1", "9", "3", "0", "S2B2", "8", "4", "0", "S2B3", "7", "5", "0", "S2B4", "10", "6", "0", "S2B5", "1", "2", "0",
                                         "S3B1", "5", "8", "0", "S3B2", "6", "7", "0", "S3B3", "2", "10", "0", "S3B4", "3", "1", "0", "S3B5", "4", "9", "0",
                                         "S4B1", "10", "7", "0", "S4B2", "2", "3", "0", "S4B3", "1", "4", "0", "S4B4", "9", "5", "0", "S4B5", "8", "6", "0",
                                         "S5B1", "4", "2", "0", "S5B2", "5", "1", "0", "S5B3", "6", "9", "0", "S5B4", "7", "8", "0", "S5B5", "3", "10", "0",
                                         "S6B1", "1", "6", "0", "S6B2", "9", "7", "0", "S6B3", "10", "8", "0", "S6B4", "3", "4", "0", "S6B5", "2", "5", "0",
                                         "S7B1", "8", "9", "0", "S7B2", "4", "10", "0", "S7B3", "5", "3", "0", "S7B4", "6", "2", "0", "S7B5", "7", "1", "0",
                                         "S8B1", "4", "5", "0", "S8B2", "3", "6", "0", "S8B3", "2", "7", "0", "S8B4", "1", "8", "0", "S8B5", "10", "9", "0",
                                         "S9B1", "7", "3", "0", "S9B2", "8", "2", "0", "S9B3", "9", "1", "0", "S9B4", "5", "10", "0", "S9B5", "6", "4", "0"}

    ''' <summary>
    ''' Nine teams on four lanes: one team is left out per block, from 9 in block 1 down to 1 in
    ''' block 9.
    ''' </summary>
    Public Spiegel_9auf4() As String = {"SP09", "1", "8", "9", "S1B2", "7", "2", "9", "S1B3", "3", "6", "9", "S1B4", "5", "4", "9",
                                          "S2B1", "9", "7", "8", "S2B2", "6", "1", "8", "S2B3", "2", "5", "8", "S2B4", "4", "3", "8",
                                          "S3B1", "8", "6", "7", "S3B2", "5", "9", "7", "S3B3", "1", "4", "7", "S3B4", "3", "2", "7",
                                          "S4B1", "7", "5", "6", "S4B2", "4", "8", "6", "S4B3", "9", "3", "6", "S4B4", "2", "1", "6",
                                          "S5B1", "6", "4", "5", "S5B2", "3", "7", "5", "S5B3", "8", "2", "5", "S5B4", "1", "9", "5",
                                          "S6B1", "5", "3", "4", "S6B2", "2", "6", "4", "S6B3", "7", "1", "4", "S6B4", "9", "8", "4",
                                          "S7B1", "4", "2", "3", "S7B2", "1", "5", "3", "S7B3", "6", "9", "3", "S7B4", "8", "7", "3",
                                          "S8B1", "3", "1", "2", "S8B2", "9", "4", "2", "S8B3", "5", "8", "2", "S8B4", "7", "6", "2",
                                          "S9B1", "2", "9", "1", "S9B2", "8", "3", "1", "S9B3", "4", "7", "1", "S9B4", "6", "5", "1"}

    ''' <summary>
    ''' Groups here hold five strings: label, the two teams that meet, and the two teams left out of
    ''' the block, so the stride is 5, not 4. Block 1 pairs 1-10, 2-9, 3-8 and 4-7 and lists 5 and 6
    ''' as resting. Some later groups have empty strings in team slots; blocks 11 and 12 rest more
    ''' than two teams, so their lanes name them in turn. One "x" follows the last group, making
    ''' 12 × 4 × 5 + 1 = 241 elements.
    ''' </summary>
    Public Spiegel_10auf4() As String = {"SP12", "1", "10", "5", "6", "S1B2", "2", "9", "5", "6", "S1B3", "3", "8", "5", "6", "S1B4", "4", "7", "5", "6",
                                         "S2B1", "9", "3", "1", "2", "S2B2", "8", "4", "1", "2", "S2B3", "7", "5", "1", "2", "S2B4", "10", "6", "1", "2",
                                         "S3B1", "5", "8", "4", "9", "S3B2", "6", "7", "4", "9", "S3B3", "2", "10", "4", "9", "S3B4", "3", "1", "4", "9",
                                         "S4B1", "10", "7", "6", "8", "S4B2", "2", "3", "6", "8", "S4B3", "1", "4", "6", "8", "S4B4", "9", "5", "6", "8",
                                         "S5B1", "4", "2", "3", "10", "S5B2", "5", "1", "3", "10", "S5B3", "6", "9", "3", "10", "S5B4", "7", "8", "3", "10",
                                         "S6B1", "1", "6", "2", "5", "S6B2", "9", "7", "2", "5", "S6B3", "10", "8", "2", "5", "S6B4", "3", "4", "2", "5",
                                         "S7B1", "8", "9", "1", "7", "S7B2", "4", "10", "1", "7", "S7B3", "5", "3", "1", "7", "S7B4", "6", "2", "1", "7",
                                         "S8B1", "4", "5", "9", "10", "S8B2", "3", "6", "9", "10", "S8B3", "2", "7", "9", "10", "S8B4", "1", "8", "9", "10",
                                         "S9B1", "7", "3", "4", "6", "S9B2", "8", "2", "4", "6", "S9B3", "9", "1", "4", "6", "S9B4", "5", "10", "4", "6",
                                         "S10B1", "5", "6", "2", "8", "S10B2", "4", "9", "2", "8", "S10B3", "3", "10", "2", "8", "S10B4", "1", "7", "2", "8",
                                         "S11B1", "6", "4", "3", "5", "S11B2", "1", "2", "3", "5", "S11B3", "10", "9", "3", "5", "S11B4", "", "", "7", "8",
                                         "S12B1", "2", "5", "4", "7", "S12B2", "8", "6", "1", "3", "S12B3", "", "", "9", "10", "S12B4", "", "", "", "", "x"}

    ''' <summary>
    ''' Eight teams on four lanes, with "0" in the fourth slot of every group; 7 blocks of 4 groups
    ''' give 112 strings.
    ''' </summary>
    Public Spiegel_8auf4() As String = {"SP07", "1", "8", "0", "S1B2", "7", "2", "0", "S1B3", "3", "6", "0", "S1B4", "5", "4", "0",
                                        "S2B1", "8", "7", "0", "S2B2", "6", "1", "0", "S2B3", "2", "5", "0", "S2B4", "4", "3", "0",
                                        "S3B1", "7", "6", "0", "S3B2", "5", "8", "0", "S3B3", "1", "4", "0", "S3B4", "3", "2", "0",
                                        "S4B1", "6", "5", "0", "S4B2", "4", "7", "0", "S4B3", "8", "3", "0", "S4B4", "2", "1", "0",
                                        "S5B1", "4", "2", "0", "S5B2", "1", "3", "0", "S5B3", "7", "5", "0", "S5B4", "6", "8", "0",
                                        "S6B1", "8", "4", "0", "S6B2", "1", "5", "0", "S6B3", "6", "2", "0", "S6B4", "3", "7", "0",
                                        "S7B1", "5", "3", "0", "S7B2", "2", "8", "0", "S7B3", "7", "1", "0", "S7B4", "4", "6", "0"}

    ''' <summary>
    ''' Groups here hold seven strings: label, the two teams that meet, then four slots for teams
    ''' not playing, with "." marking an unused slot. Blocks 1 to 8 fill three lanes and leave two
    ''' teams out; for example, block 1 pairs 1-8, 7-2 and 3-6 with 4 and 5 out. Blocks 9 and 10 use
    ''' "-" for an empty third lane and list four teams out. A trailing "x" gives 10 × 3 × 7 + 1 =
    ''' 211 elements.
    ''' </summary>
    Public Spiegel_8auf3() As String = {"SP10", "1", "8", "4", "5", ".", ".",
                                        "S1B2", "7", "2", "4", "5", ".", ".",
                                        "S1B3", "3", "6", "4", "5", ".", ".",
                                         "S2B1", "8", "7", "3", "4", ".", ".",
                                         "S2B2", "6", "1", "3", "4", ".", ".",
                                         "S2B3", "2", "5", "3", "4", ".", ".",
                                         "S3B1", "7", "6", "2", "3", ".", ".",
                                         "S3B2", "5", "8", "2", "3", ".", ".",
                                         "S3B3", "1", "4", "2", "3", ".", ".",
                                         "S4B1", "6", "5", "1", "2", ".", ".",
                                         "S4B2", "4", "7", "1", "2", ".", ".",
                                         "S4B3", "8", "3", "1", "2", ".", ".",
                                         "S5B1", "4", "2", "6", "8", ".", ".",
                                         "S5B2", "1", "3", "6", "8", ".", ".",
                                         "S5B3", "7", "5", "6", "8", ".", ".",
                                         "S6B1", "8", "4", "3", "7", ".", ".",
                                         "S6B2", "1", "5", "3", "7", ".", ".",
                                         "S6B3", "6", "2", "3", "7", ".", ".",
                                         "S7B1", "5", "3", "4", "6", ".", ".",
                                         "S7B2", "2", "8", "4", "6", ".", ".",
                                         "S7B3", "7", "1", "4", "6", ".", ".",
                                         "S8B1", "5", "4", "1", "7", ".", ".",
                                         "S8B2", "3", "2", "1", "7", ".", ".",
                                         "S8B3", "6", "8", "1", "7", ".", ".",
                                         "S9B1", "4", "3", "6", "5", "7", "8",
                                         "S9B2", "2", "1", "6", "5", "7", "8",
                                         "S9B3", "-", "-", "6", "5", "7", "8",
                                         "S10B1", "3", "7", "1", "2", "5", "8",
                                         "S10B2", "4", "6", "1", "2", "5", "8",
                                         "S10B3", "-", "-", "1", "2", "5", "8", "x"}

    ''' <summary>
    ''' Seven teams on three lanes, with one team left out per block in the fourth slot, running 7
    ''' down to 1 over the 7 blocks.
    ''' </summary>
    Public Spiegel_7auf3() As String = {"SP07", "1", "6", "7",
                                         "S1B2", "5", "2", "7",
                                         "S1B3", "3", "4", "7",
                                         "S2B1", "7", "5", "6",
                                         "S2B2", "4", "1", "6",
                                         "S2B3", "2", "3", "6",
                                         "S3B1", "6", "4", "5",
                                         "S3B2", "3", "7", "5",
                                         "S3B3", "1", "2", "5",
                                         "S4B1", "5", "3", "4",
                                         "S4B2", "2", "6", "4",
                                         "S4B3", "7", "1", "4",
                                         "S5B1", "4", "2", "3",
                                         "S5B2", "1", "5", "3",
                                         "S5B3", "6", "7", "3",
                                         "S6B1", "3", "1", "2",
                                         "S6B2", "7", "4", "2",
                                         "S6B3", "5", "6", "2",
                                         "S7B1", "2", "7", "1",
                                         "S7B2", "6", "3", "1",
                                         "S7B3", "4", "5", "1"}

    ''' <summary>
    ''' Six teams on three lanes, all playing in each of the 5 blocks, with "0" as the fourth-slot
    ''' placeholder.
    ''' </summary>
    Public Spiegel_6auf3() As String = {"SP05", "1", "6", "0",
                                        "S1B2", "2", "5", "0",
                                        "S1B3", "3", "4", "0",
                                        "S2B1", "5", "3", "0",
                                        "S2B2", "6", "4", "0",
                                        "S2B3", "1", "2", "0",
                                        "S3B1", "2", "6", "0",
                                        "S3B2", "3", "1", "0",
                                        "S3B3", "4", "5", "0",
                                        "S4B1", "1", "4", "0",
                                        "S4B2", "6", "5", "0",
                                        "S4B3", "2", "3", "0",
                                        "S5B1", "5", "1", "0",
                                        "S5B2", "4", "2", "0",
                                        "S5B3", "3", "6", "0"}

    ''' <summary>
    ''' Five teams on two lanes: the fourth slot names the team left out, 5 down to 1 across the 5
    ''' blocks.
    ''' </summary>
    Public Spiegel_5auf2() As String = {"SP05", "1", "4", "5",
                                        "S1B2", "3", "2", "5",
                                        "S2B1", "5", "3", "4",
                                        "S2B2", "2", "1", "4",
                                        "S3B1", "4", "2", "3",
                                        "S3B2", "1", "5", "3",
                                        "S4B1", "3", "1", "2",
                                        "S4B2", "5", "4", "2",
                                        "S5B1", "2", "5", "1",
                                        "S5B2", "4", "3", "1"}

    ''' <summary>
    ''' Four teams on two lanes over 3 blocks, every team playing each time, with "0" in the fourth
    ''' slot.
    ''' </summary>
    Public Spiegel_4auf2() As String = {"SP03", "1", "4", "0",
                                        "S1B2", "3", "2", "0",
                                        "S2B1", "4", "3", "0",
                                        "S2B2", "2", "1", "0",
                                        "S3B1", "4", "2", "0",
                                        "S3B2", "1", "3", "0"}
    ''' <summary>
    ''' With a single lane, each block is one group; labels go straight from the "SP03" header group
    ''' to "S2B1" and "S3B1". Each team is left out once: 3, then 2, then 1.
    ''' </summary>
    Public Spiegel_3auf1() As String = {"SP03", "1", "2", "3",
                                        "S2B1", "3", "1", "2",
                                        "S3B1", "2", "3", "1"}

    ''' <summary>
    ''' Teams 1 and 2 meet on the single lane in all five blocks. GetSpiegel has no case for
    ''' "2auf1", so this array is reachable only by its field name.
    ''' </summary>
    Public Spiegel_2auf1() As String = {"SP05", "1", "2", "0",
                                        "S2B1", "1", "2", "0",
                                        "S3B1", "1", "2", "0",
                                        "S4B1", "1", "2", "0",
                                        "S5B1", "1", "2", "0"}

    ''' <summary>
    ''' The integer lists come in a and b pairs per plan key, and GetPrintarray picks one of a pair
    ''' by its suffix. Returning an array hands out this same instance, so a caller that writes into
    ''' the result changes it for every later call.
    ''' </summary>
    Public PrintArray_2auf1a() As Integer = {1, 0}
    Public PrintArray_2auf1b() As Integer = {1, 0}

    Public PrintArray_3auf1a() As Integer = {1, 0}
    Public PrintArray_3auf1b() As Integer = {1, 0}

    Public PrintArray_4auf2a() As Integer = {1, 3, 0}
    Public PrintArray_4auf2b() As Integer = {1, 1, 0}

    Public PrintArray_5auf2a() As Integer = {1, 3, 5, 0}
    Public PrintArray_5auf2b() As Integer = {1, 1, 1, 0}

    Public PrintArray_6auf3a() As Integer = {1, 2, 3, 5, 0}
    Public PrintArray_6auf3b() As Integer = {1, 2, 3, 1, 0}

    Public PrintArray_7auf3a() As Integer = {1, 2, 3, 5, 6, 7, 0}
    Public PrintArray_7auf3b() As Integer = {1, 2, 3, 1, 2, 3, 0}

    Public PrintArray_8auf4a() As Integer = {1, 2, 3, 4, 5, 6, 7, 0}
    Public PrintArray_8auf4b() As Integer = {1, 1, 1, 1, 1, 1, 1, 0}

    Public PrintArray_9auf4a() As Integer = {1, 2, 3, 4, 5, 6, 7, 8, 9, 0}
    Public PrintArray_9auf4b() As Integer = {1, 1, 1, 1, 1, 1, 1, 1, 1, 0}

    Public PrintArray_10auf4a() As Integer = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 0}
    Public PrintArray_10auf4b() As Integer = {1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0}

    Public PrintArray_10auf5a() As Integer = {1, 1, 2, 3, 4, 5, 5, 6, 7, 8, 9, 9}
    Public PrintArray_10auf5b() As Integer = {1, 5, 4, 3, 2, 1, 5, 4, 3, 2, 1, 5}

    Public PrintArray_11auf5a() As Integer = {1, 1, 2, 3, 4, 5, 5, 6, 7, 8, 9, 9, 10, 11, 0}
    Public PrintArray_11auf5b() As Integer = {1, 5, 4, 3, 2, 1, 5, 4, 3, 2, 1, 5, 4, 3, 0}

    Public PrintArray_12auf6a() As Integer = {1, 1, 2, 3, 3, 4, 5, 5, 6, 7, 7, 8, 9, 9, 10, 11, 11, 0}
    Public PrintArray_12auf6b() As Integer = {1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 0}

    Public PrintArray_13auf6a() As Integer = {1, 1, 2, 3, 3, 4, 5, 5, 6, 7, 7, 8, 9, 9, 10, 11, 11, 12, 13, 13, 0}
    Public PrintArray_13auf6b() As Integer = {1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 3, 1, 5, 0}

    Public PrintArray_14auf7a() As Integer = {1, 1, 2, 2, 3, 3, 4, 5, 5, 6, 6, 7, 7, 8, 9, 9, 10, 10, 11, 11, 12, 13, 13, 0}
    Public PrintArray_14auf7b() As Integer = {1, 5, 2, 6, 3, 7, 4, 1, 5, 2, 6, 3, 7, 4, 1, 5, 2, 6, 3, 7, 4, 1, 5, 0}

    Public PrintArray_15auf7a() As Integer = {1, 1, 2, 2, 3, 3, 4, 5, 5, 6, 6, 7, 7, 8, 9, 9, 10, 10, 11, 11, 12, 13, 13, 14, 14, 15, 15, 0}
    Public PrintArray_15auf7b() As Integer = {1, 5, 2, 6, 3, 7, 4, 1, 5, 2, 6, 3, 7, 4, 1, 5, 2, 6, 3, 7, 4, 1, 5, 2, 6, 3, 7, 0}

    ''' <summary>
    ''' Returns the file name of a path without its folder and without anything from the
    ''' first dot on. The ByRef argument is never assigned here, so the caller's variable is left
    ''' unchanged.
    ''' </summary>
    Public Function GetPurFilename(ByRef io_strPath As String) As String
        Dim TempArray() As String
        Dim lngInd As Integer

        ' Only the part after the last directory separator of this system is kept.
        TempArray = Split(io_strPath, IO.Path.DirectorySeparatorChar)
        lngInd = UBound(TempArray)
        ' Splitting on every dot and keeping element 0 drops all extensions:
        ' "D:\Daten\Herbst.Cup.turxml" yields "Herbst", not "Herbst.Cup".
        TempArray = Split(TempArray(lngInd), ".")

        Return TempArray(0)
    End Function
    ''' <summary>
    ''' Builds a field name from the plan key and the suffix and maps it through a fixed Select Case
    ''' to one of the PrintArray fields; the string serves only as a case label, and no reflection
    ''' is involved.
    ''' </summary>
    Public Function GetPrintarray(Spielplan As String, ab As String) As Integer()
        Dim Array As String

        Array = "PrintArray_" & Spielplan
        ' Only "a" or "b" is appended; any other value of ab leaves the name without a suffix,
        ' such as "PrintArray_9auf4", which matches no case and ends in the error branch.
        If ab = "a" Then
            Array = Array & ab
        End If
        If ab = "b" Then
            Array = Array & ab
        End If
        ' The cases cover every PrintArray pair except 2auf1; a key like "8auf3", which has a
        ' pairing table but no print arrays, also lands in Case Else.
        Select Case Array

            Case "PrintArray_15auf7a"
                Return PrintArray_15auf7a
            Case "PrintArray_15auf7b"
                Return PrintArray_15auf7b
            Case "PrintArray_14auf7a"
                Return PrintArray_14auf7a
            Case "PrintArray_14auf7b"
                Return PrintArray_14auf7b
            Case "PrintArray_13auf6a"
                Return PrintArray_13auf6a
            Case "PrintArray_13auf6b"
                Return PrintArray_13auf6b
            Case "PrintArray_12auf6a"
                Return PrintArray_12auf6a
            Case "PrintArray_12auf6b"
                Return PrintArray_12auf6b
            Case "PrintArray_11auf5a"
                Return PrintArray_11auf5a
            Case "PrintArray_11auf5b"
                Return PrintArray_11auf5b
            Case "PrintArray_10auf4a"
                Return PrintArray_10auf4a
            Case "PrintArray_10auf4b"
                Return PrintArray_10auf4b
            Case "PrintArray_10auf5a"
                Return PrintArray_10auf5a
            Case "PrintArray_10auf5b"
                Return PrintArray_10auf5b
            Case "PrintArray_9auf4a"
                Return PrintArray_9auf4a
            Case "PrintArray_9auf4b"
                Return PrintArray_9auf4b
            Case "PrintArray_8auf4a"
                Return PrintArray_8auf4a
            Case "PrintArray_8auf4b"
                Return PrintArray_8auf4b
            Case "PrintArray_7auf3a"
                Return PrintArray_7auf3a
            Case "PrintArray_7auf3b"
                Return PrintArray_7auf3b
            Case "PrintArray_6auf3a"
                Return PrintArray_6auf3a
            Case "PrintArray_6auf3b"
                Return PrintArray_6auf3b
            Case "PrintArray_5auf2a"
                Return PrintArray_5auf2a
            Case "PrintArray_5auf2b"
                Return PrintArray_5auf2b
            Case "PrintArray_4auf2a"
                Return PrintArray_4auf2a
            Case "PrintArray_4auf2b"
                Return PrintArray_4auf2b
            Case "PrintArray_3auf1a"
                Return PrintArray_3auf1a
            Case "PrintArray_3auf1b"
                Return PrintArray_3auf1b
            ' An unknown name is shown in a modal message box, and Nothing is returned only after
            ' the user closes it.
            Case Else
                MsgBox("Printarray " & Array & " wird nicht unterstützt", Title:="Fehler")
                Beep()
                Beep()
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Scans in collection order; with duplicate start numbers the first entry wins, and an unused
    ''' number yields Nothing.
    ''' </summary>
    Public Function GetVerein4StartNr(StartNr As Integer) As String
        For Each Setzdaten As StarterDaten In locStarter_Gesamt
            If Setzdaten.StartNr = StartNr Then
                Return Setzdaten.Verein
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' GetStarterVerein uses this count as its upper bound.
    ''' </summary>
    Public Function GetStarterAnzahl() As Integer
        Return locStarter_Gesamt.Count
    End Function
    ''' <summary>
    ''' Index-based access: an index at or above Count returns Nothing without touching the
    ''' collection, so with 8 starters Item 8 gives Nothing. A negative index passes the test and
    ''' goes to Item.
    ''' </summary>
    Public Function GetStarterVerein(Item As Integer) As String
        If Item < GetStarterAnzahl() Then
            Return locStarter_Gesamt.Item(Item).Verein
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' This is the string variant of GetVerein4StartNr: the text is trimmed and compared with the
    ''' decimal text of each StartNr, so " 7 " matches 7 but "07" does not.
    ''' </summary>
    Public Function GetVerein4StarterNr(StarterNr As String) As String
        StarterNr = Trim(StarterNr)
        For Each Setzdaten As StarterDaten In locStarter_Gesamt
            If Setzdaten.StartNr.ToString = StarterNr Then
                Return Setzdaten.Verein
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Joins the non-empty player names of the first matching start number, with ", " between them.
    ''' Matching is on exact text with no trimming, so " 7" finds nothing.
    ''' </summary>
    Public Function GetSchuetzen4StarterNr(StarterNr As String) As String
        Dim SetzDaten As StarterDaten
        Dim Schuetzen As String

        ' This stays Nothing if the matching entry has no names, so that case returns Nothing just
        ' like an unknown number.
        Schuetzen = Nothing
        For Each SetzDaten In locStarter_Gesamt
            If SetzDaten.StartNr.ToString = StarterNr Then
                ' For String fields, VB compares Nothing as an empty string, so > Nothing is true
                ' only for non-empty text.
                If SetzDaten.Schuetze1 > Nothing Then
                    Schuetzen = Schuetzen & SetzDaten.Schuetze1
                End If
                If SetzDaten.Schuetze2 > Nothing Then
                    ' The separator goes only between names. Schuetze1 "A" with Schuetze3 "C" gives
                    ' "A, C", and an empty Schuetze1 with Schuetze2 "B" gives "B".
                    Schuetzen = If(Schuetzen > Nothing, Schuetzen & ", ", "") & SetzDaten.Schuetze2
                End If
                If SetzDaten.Schuetze3 > Nothing Then
                    Schuetzen = If(Schuetzen > Nothing, Schuetzen & ", ", "") & SetzDaten.Schuetze3
                End If
                If SetzDaten.Schuetze4 > Nothing Then
                    Schuetzen = If(Schuetzen > Nothing, Schuetzen & ", ", "") & SetzDaten.Schuetze4
                End If
                ' Returns inside the loop, so only the first entry with this number contributes
                ' names.
                Return Schuetzen
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Uses the same exact-text match as GetSchuetzen4StarterNr and returns the Kreis field of the
    ''' first match, or Nothing.
    ''' </summary>
    Public Function GetKreiStarterNr(StarterNr As String) As String
        For Each Setzdaten As StarterDaten In locStarter_Gesamt
            If Setzdaten.StartNr.ToString = StarterNr Then
                Return Setzdaten.Kreis
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns a game count written as a literal per plan key; it is not read from the pairing
    ''' tables, so a changed table needs its count changed here as well. The count is the number in
    ''' the table's header group ("SP09" gives 9); "2auf1" is listed here but not in GetSpiegel.
    ''' </summary>
    Public Function GetAnzahlSpiele(Spielplan As String) As Integer
        Select Case Spielplan
            Case "2auf1"
                Return 5
            Case "3auf1"
                Return 3
            Case "4auf2"
                Return 3
            Case "5auf2"
                Return 5
            Case "6auf3"
                Return 5
            Case "7auf3"
                Return 7
            Case "8auf4"
                Return 7
            Case "9auf4"
                Return 9
            Case "10auf4"
                Return 12
            Case "10auf5"
                Return 9
            Case "8auf3"
                Return 10
            Case "11auf5"
                Return 11
            Case "12auf6"
                Return 11
            Case "13auf6"
                Return 13
            Case "14auf7"
                Return 13
            Case "15auf7"
                Return 15
            ' An unlisted key shows a critical message box and returns 0.
            Case Else
                MsgBox("Dieser Spielplan wird derzeit nicht unterstützt", MsgBoxStyle.Critical, "Fehlende Daten")
                Beep()
                Beep()
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Returns the shared table instance itself. The group width differs per table: 5 strings for
    ''' 10auf4, 7 for 8auf3 and 4 for the rest. Since only the array comes back, the caller must
    ''' know that width.
    ''' </summary>
    Public Function GetSpiegel(ByVal Spielplan As String) As String()
        Select Case Spielplan
            Case "3auf1"
                Return Spiegel_3auf1
            Case "4auf2"
                Return Spiegel_4auf2
            Case "5auf2"
                Return Spiegel_5auf2
            Case "6auf3"
                Return Spiegel_6auf3
            Case "7auf3"
                Return Spiegel_7auf3
            Case "8auf3"
                Return Spiegel_8auf3
            Case "8auf4"
                Return Spiegel_8auf4
            Case "9auf4"
                Return Spiegel_9auf4
            Case "10auf4"
                Return Spiegel_10auf4
            Case "10auf5"
                Return Spiegel_10auf5
            Case "11auf5"
                Return Spiegel_11auf5
            Case "12auf6"
                Return Spiegel_12auf6
            Case "13auf6"
                Return Spiegel_13auf6
            Case "14auf7"
                Return Spiegel_14auf7
            Case "15auf7"
                Return Spiegel_15auf7
            ' Any key without a case, including "2auf1", beeps, shows a message and returns
            ' Nothing.
            Case Else
                Beep()
                Beep()
                MsgBox("Dieser Spiegel wird derzeit nicht unterstützt", MsgBoxStyle.Critical, "Fehlende Daten")
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Returns True when Text is numeric and its value lies in the closed range from low to high;
    ''' with bounds 1 and 15, "15" passes and "15.5" does not.
    ''' </summary>
    Public Function Check_valid(Text As String, low As Double, high As Double) As Boolean

        Try

            ' IsNumeric and CDbl both follow the current culture, so under a German culture "2,5"
            ' counts as numeric and the range check uses 2.5; AndAlso converts only numeric text.
            If IsNumeric(Text) AndAlso CDbl(Text) >= low AndAlso CDbl(Text) <= high Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' After the beep the function reaches its end without a Return, which in VB yields
            ' False, so any exception reports the text as invalid.
            Beep()
        End Try
    End Function
    ''' <summary>
    ''' Loads a picture from a file path. A missing name returns Nothing at once, and any load
    ''' failure, such as a missing file or an unreadable format, is swallowed and also returns
    ''' Nothing.
    ''' </summary>
    Public Function GetLogoImage(ByVal LogoName As String) As Image

        If LogoName Is Nothing OrElse LogoName = "" Then
            Return Nothing
        End If
        Try
            ' Image.FromFile keeps the file open for as long as the Image exists, so the file
            ' cannot be replaced or deleted until the image is disposed.
            Return Image.FromFile(LogoName)
        Catch ex As Exception
            'All gut, wird bei reset gebraucht!
        End Try
        Return Nothing
    End Function

End Module
