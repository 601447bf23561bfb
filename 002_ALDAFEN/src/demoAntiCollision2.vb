' Holds the state of a Windows Forms form that works with the ASI4API reader driver: the antenna
' selection, inventory and power modes, UID hold limits, statistics values and a ZedGraph pane
' with its curves, box and text labels.
Option Compare Binary
Option Explicit On
Option Infer Off
Option Strict On


Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API
Imports System.Drawing.Drawing2D

Imports BrightIdeasSoftware

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer


#Region "[宣言]"

    '選択されたタグリスト

    '情報を表示するリストのグループ

    '情報を表示するリストのアイテム

    Private m_SelectCH As Integer     'HIT選択されたアンテナ
    Private m_SelectedCount As Integer  'HIT選択されたアンテナの個数

    Private m_InventoryMode As Boolean
    Private m_Mode As AlnoNex.Asi.ASI4API.ModeType
    Private m_PowerMode As AlnoNex.Asi.ASI4API.ModeFlag

    Private m_TrigUID As Long

    ''' <summary>
    ''' Together with m_HoldUidCols this fixes 25 × 4 = 100 hold cells for UIDs, both as
    ''' compile-time constants.
    ''' </summary>
    Const m_HoldUidRows As Integer = 25
    Const m_HoldUidCols As Integer = 4

    Const HOLD_UID_TIME As Long = 5  '5秒ホールド


    'RWドライバー参照用オブジェクト
    Dim AsiRw As ASI4API

    'statisticsリスト用
    Dim Stat As StatVals


    'ZedGraph.NET用
    Dim zgPane As ZedGraph.GraphPane   'AsiOPパネル
    ''' <summary>
    ''' These three curve items and the objects below all belong to the single pane zgPane.
    ''' </summary>
    Dim zgAvgTime As ZedGraph.LineItem  'AsiOPパネル上に書かれる線（Average）
    Dim zgErrTime As ZedGraph.ErrorBarItem  'AsiOPパネル上に書かれるエラーバー
    Dim zgGetCount As ZedGraph.LineItem 'AsiOPパネル上に書かれるカウント線
    Dim SelectBox As ZedGraph.BoxObj    '選択範囲ボックスリスト
    Dim LevelMaxText As ZedGraph.TextObj   '全体Max値表示テキスト
    Dim LevelPeakText As ZedGraph.TextObj    'ZedGraphPeakのText項目

#End Region


#Region "[統計表示用]"

    Dim TimeOfUIDsFindKey As Integer


    Private Const FileID As String = "ALDAFEN UID LIST"

#End Region

End Class
