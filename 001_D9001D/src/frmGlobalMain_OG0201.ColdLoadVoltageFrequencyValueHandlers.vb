Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Drawing
Imports D9001D.frmGlobalMain_OG0201
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel.ByteConverter


Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "*** Variables ***"
#End Region

#Region "*** Form related methods ***"

    ' NumericUpDown126
    Private Sub NumericUpDown126_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown126.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar126.Value = CInt(NumericUpDown126.Value)
    End Sub
    ' TrackBar126
    Private Sub TrackBar126_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar126.Scroll
        '*** Set value for NumericUpDown126 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown126.Value = CDec(TrackBar126.Value)
    End Sub

    ' NumericUpDown149
    Private Sub NumericUpDown149_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown149.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar149.Value = CInt(NumericUpDown149.Value)
    End Sub
    ' TrackBar149
    Private Sub TrackBar149_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar149.Scroll
        '*** Set value for NumericUpDown149 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown149.Value = CDec(TrackBar149.Value)
    End Sub

    ' NumericUpDown141
    Private Sub NumericUpDown141_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown141.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar141.Value = CInt(NumericUpDown141.Value)
    End Sub
    ' TrackBar141
    Private Sub TrackBar141_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar141.Scroll
        '*** Set value for NumericUpDown141 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown141.Value = CDec(TrackBar141.Value)
    End Sub

    ' NumericUpDown145
    Private Sub NumericUpDown145_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown145.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar145.Value = CInt(NumericUpDown145.Value * 100)
    End Sub
    ' TrackBar145
    Private Sub TrackBar145_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar145.Scroll
        '*** Set value for NumericUpDown145 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown145.Value = CDec(TrackBar145.Value) / 100
    End Sub

    ' NumericUpDown148
    Private Sub NumericUpDown148_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown148.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar148.Value = CInt(NumericUpDown148.Value * 100)
    End Sub
    ' TrackBar148
    Private Sub TrackBar148_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar148.Scroll
        '*** Set value for NumericUpDown148 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown148.Value = CDec(TrackBar148.Value) / 100
    End Sub

    ' NumericUpDown147
    Private Sub NumericUpDown147_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown147.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar147.Value = CInt(NumericUpDown147.Value * 1000)
    End Sub
    ' TrackBar147
    Private Sub TrackBar147_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar147.Scroll
        '*** Set value for NumericUpDown147 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown147.Value = CDec(TrackBar147.Value) / 1000
    End Sub

    ' NumericUpDown146
    Private Sub NumericUpDown146_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown146.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar146.Value = CInt((NumericUpDown146.Value * 10))
    End Sub
    ' TrackBar146
    Private Sub TrackBar146_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar146.Scroll
        '*** Set value for NumericUpDown146 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown146.Value = CDec(TrackBar146.Value) / 10
    End Sub

    ' NumericUpDown143
    Private Sub NumericUpDown143_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown143.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar143.Value = CInt(NumericUpDown143.Value * 100)
    End Sub
    ' TrackBar143
    Private Sub TrackBar143_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar143.Scroll
        '*** Set value for NumericUpDown143 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown143.Value = CDec(TrackBar143.Value) / 100
    End Sub

    ' NumericUpDown151
    Private Sub NumericUpDown151_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown151.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar151.Value = CInt(NumericUpDown151.Value * 100)
    End Sub
    ' TrackBar151
    Private Sub TrackBar151_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar151.Scroll
        '*** Set value for NumericUpDown151 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown151.Value = CDec(TrackBar151.Value) / 100
    End Sub

    ' NumericUpDown150
    Private Sub NumericUpDown150_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown150.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar150.Value = CInt(NumericUpDown150.Value * 100)
    End Sub
    ' TrackBar150
    Private Sub TrackBar150_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar150.Scroll
        '*** Set value for NumericUpDown150 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown150.Value = CDec(TrackBar150.Value) / 100
    End Sub

    ' NumericUpDown144
    Private Sub NumericUpDown144_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown144.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar144.Value = CInt(NumericUpDown144.Value * 100)
    End Sub
    ' TrackBar144
    Private Sub TrackBar144_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar144.Scroll
        '*** Set value for NumericUpDown144 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown144.Value = CDec(TrackBar144.Value) / 100
    End Sub

    ' NumericUpDown142
    Private Sub NumericUpDown142_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown142.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar142.Value = CInt(NumericUpDown142.Value * 100)
    End Sub
    ' TrackBar142
    Private Sub TrackBar142_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar142.Scroll
        '*** Set value for NumericUpDown142 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown142.Value = CDec(TrackBar142.Value) / 100
    End Sub

    ' NumericUpDown154
    Private Sub NumericUpDown154_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown154.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar154.Value = CInt(NumericUpDown154.Value * 100)
    End Sub
    ' TrackBar154
    Private Sub TrackBar154_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar154.Scroll
        '*** Set value for NumericUpDown154 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown154.Value = CDec(TrackBar154.Value) / 100
    End Sub

    ' NumericUpDown152
    Private Sub NumericUpDown152_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown152.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar152.Value = CInt(NumericUpDown152.Value * 100)
    End Sub
    ' TrackBar152
    Private Sub TrackBar152_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar152.Scroll
        '*** Set value for NumericUpDown152 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown152.Value = CDec(TrackBar152.Value) / 100
    End Sub

    ' NumericUpDown153
    Private Sub NumericUpDown153_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown153.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar153.Value = CInt(NumericUpDown153.Value * 100)
    End Sub
    ' TrackBar153
    Private Sub TrackBar153_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar153.Scroll
        '*** Set value for NumericUpDown153 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown153.Value = CDec(TrackBar153.Value) / 100
    End Sub

    ' NumericUpDown255
    Private Sub NumericUpDown255_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown255.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar255.Value = CInt(NumericUpDown255.Value * 100)
    End Sub
    'TrackBar255
    Private Sub TrackBar255_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar255.Scroll
        '*** Set value for NumericUpDown255 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown255.Value = CDec(TrackBar255.Value) / 100
    End Sub

    'NumericUpDown256
    Private Sub NumericUpDown256_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown256.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar256.Value = CInt(NumericUpDown256.Value * 100)
    End Sub
    'TrackBar256
    Private Sub TrackBar256_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar256.Scroll
        '*** Set value for NumericUpDown256 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown256.Value = CDec(TrackBar256.Value) / 100
    End Sub

    ' NumericUpDown261
    Private Sub NumericUpDown261_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown261.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar261.Value = CInt(NumericUpDown261.Value * 100)
    End Sub
    ' TrackBar261
    Private Sub TrackBar261_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar261.Scroll
        '*** Set value for NumericUpDown261 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown261.Value = CDec(TrackBar261.Value) / 100
    End Sub

    ' NumericUpDown262
    Private Sub NumericUpDown262_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown262.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar262.Value = CInt(NumericUpDown262.Value * 100)
    End Sub
    ' TrackBar262
    Private Sub TrackBar262_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar262.Scroll
        '*** Set value for NumericUpDown262 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown262.Value = CDec(TrackBar262.Value) / 100
    End Sub

    ' NumericUpDown285
    Private Sub NumericUpDown285_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown285.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar285.Value = CInt(NumericUpDown285.Value * 10)
    End Sub
    ' TrackBar285
    Private Sub TrackBar285_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar285.Scroll
        '*** Set value for NumericUpDown285 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown285.Value = CDec(TrackBar285.Value) / 10
    End Sub

    ' NumericUpDown286
    Private Sub NumericUpDown286_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown286.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar286.Value = CInt(NumericUpDown286.Value * 100)
    End Sub
    ' TrackBar286
    Private Sub TrackBar286_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar286.Scroll
        '*** Set value for NumericUpDown286 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown286.Value = CDec(TrackBar286.Value) / 100
    End Sub

    ' NumericUpDown287
    Private Sub NumericUpDown287_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown287.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar287.Value = CInt(NumericUpDown287.Value * 10)
    End Sub
    ' TrackBar287
    Private Sub TrackBar287_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar287.Scroll
        '*** Set value for NumericUpDown287 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown287.Value = CDec(TrackBar287.Value) / 10
    End Sub

    ' TrackBar183
    Private Sub TrackBar183_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar183.Scroll
        '*** Set value for NumericUpDown183 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown183.Value = CDec(TrackBar183.Value) / 10
    End Sub
    ' NumericUpDown183
    Private Sub NumericUpDown183_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown183.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar183.Value = CInt(NumericUpDown183.Value * 10)
    End Sub

    ' TrackBar184
    Private Sub TrackBar184_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar184.Scroll
        '*** Set value for NumericUpDown184 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown184.Value = CDec(TrackBar184.Value) / 100
    End Sub
    ' NumericUpDown184
    Private Sub NumericUpDown184_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown184.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar184.Value = CInt(NumericUpDown184.Value * 100)
    End Sub

    ' TrackBar185
    Private Sub TrackBar185_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar185.Scroll
        '*** Set value for NumericUpDown185 on the same tabpage , synch numericupdoan with trackbar***
        NumericUpDown185.Value = CDec(TrackBar185.Value) / 10
    End Sub
    ' NumericUpDown185
    Private Sub NumericUpDown185_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown185.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar185.Value = CInt(NumericUpDown185.Value * 10)
    End Sub

    ' TrackBar192
    Private Sub TrackBar192_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar192.Scroll
        '*** Set value for NumericUpDown192 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown192.Value = CDec(TrackBar192.Value)
    End Sub
    ' NumericUpDown192
    Private Sub NumericUpDown192_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown192.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar192.Value = Convert.ToInt32(NumericUpDown192.Value)
    End Sub

    ' TrackBar197
    Private Sub TrackBar197_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar197.Scroll
        '*** Set value for NumericUpDown197 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown197.Value = CDec(TrackBar197.Value) / 100
    End Sub
    ' NumericUpDown197
    Private Sub NumericUpDown197_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown197.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar197.Value = CInt(NumericUpDown197.Value * 100)
    End Sub

    ' TrackBar196
    Private Sub TrackBar196_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar196.Scroll
        '*** Set value for NumericUpDown196 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown196.Value = CDec(TrackBar196.Value) / 100
    End Sub
    ' NumericUpDown196
    Private Sub NumericUpDown196_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown196.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar196.Value = CInt(NumericUpDown196.Value * 100)
    End Sub

    ' TrackBar193
    Private Sub TrackBar193_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar193.Scroll
        '*** Set value for NumericUpDown193 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown193.Value = CDec(TrackBar193.Value)
    End Sub
    ' NumericUpDown193
    Private Sub NumericUpDown193_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown193.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar193.Value = CInt(NumericUpDown193.Value)
    End Sub

    ' TrackBar195
    Private Sub TrackBar195_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar195.Scroll
        '*** Set value for NumericUpDown195 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown195.Value = CDec(TrackBar195.Value) / 100
    End Sub
    ' NumericUpDown195
    Private Sub NumericUpDown195_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown195.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar195.Value = CInt(NumericUpDown195.Value * 100)
    End Sub
    ' TrackBar267
    Private Sub TrackBar267_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar267.Scroll
        '*** Set value for NumericUpDown268 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown268.Value = CDec(TrackBar267.Value)
    End Sub
    ' NumericUpDown268
    Private Sub NumericUpDown268_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown268.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar267.Value = Convert.ToInt32(NumericUpDown268.Value)
    End Sub

    ' TrackBar269
    Private Sub TrackBar269_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar269.Scroll
        '*** Set value for NumericUpDown269 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown269.Value = CDec(TrackBar269.Value) / 100
    End Sub
    ' NumericUpDown269
    Private Sub NumericUpDown269_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown269.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar269.Value = CInt(NumericUpDown269.Value * 100)
    End Sub
    
    ' TrackBar268
    Private Sub TrackBar268_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar268.Scroll
        '*** Set value for NumericUpDown267 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown267.Value = CDec(TrackBar268.Value) / 100
    End Sub
    ' NumericUpDown267
    Private Sub NumericUpDown267_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown267.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar268.Value = CInt(NumericUpDown267.Value * 100)
    End Sub

    ' TrackBar270
    Private Sub TrackBar270_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar270.Scroll
        '*** Set value for NumericUpDown271 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown271.Value = CDec(TrackBar270.Value)
    End Sub
    ' NumericUpDown271
    Private Sub NumericUpDown271_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown271.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar270.Value = CInt(NumericUpDown271.Value)
    End Sub

    ' TrackBar272
    Private Sub TrackBar272_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar272.Scroll
        '*** Set value for NumericUpDown272 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown272.Value = CDec(TrackBar272.Value) / 100
    End Sub
    ' NumericUpDown272
    Private Sub NumericUpDown272_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown272.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar272.Value = CInt(NumericUpDown272.Value * 100)
    End Sub

    ' TrackBar207
    Private Sub TrackBar207_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar207.Scroll
        '*** Set value for NumericUpDown207 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown207.Value = CDec(TrackBar207.Value)
    End Sub
    ' NumericUpDown207
    Private Sub NumericUpDown207_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown207.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar207.Value = Convert.ToInt32(NumericUpDown207.Value)
    End Sub
    ' TrackBar208
    Private Sub TrackBar208_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar208.Scroll
        '*** Set value for NumericUpDown208 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown208.Value = CDec(TrackBar208.Value)
    End Sub
    ' NumericUpDown208
    Private Sub NumericUpDown208_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown208.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar208.Value = Convert.ToInt32(NumericUpDown208.Value)
    End Sub
    ' TrackBar209
    Private Sub TrackBar209_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar209.Scroll
        '*** Set value for NumericUpDown209 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown209.Value = CDec(TrackBar209.Value) / 100
    End Sub
    ' NumericUpDown209
    Private Sub NumericUpDown209_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown209.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar209.Value = CInt(NumericUpDown209.Value * 100)
    End Sub

    ' TrackBar216
    Private Sub TrackBar216_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar216.Scroll
        '*** Set value for NumericUpDown216 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown216.Value = CDec(TrackBar216.Value)
    End Sub
    ' NumericUpDown216
    Private Sub NumericUpDown216_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown216.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar216.Value = Convert.ToInt32(NumericUpDown216.Value)
    End Sub

    ' TrackBar217
    Private Sub TrackBar217_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar217.Scroll
        '*** Set value for NumericUpDown217 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown217.Value = CDec(TrackBar217.Value) / 10
    End Sub
    ' NumericUpDown217
    Private Sub NumericUpDown217_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown217.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar217.Value = CInt(NumericUpDown217.Value * 10)
    End Sub

    ' TrackBar218
    Private Sub TrackBar218_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar218.Scroll
        '*** Set value for NumericUpDown218 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown218.Value = CDec(TrackBar218.Value) / 100
    End Sub
    ' NumericUpDown218
    Private Sub NumericUpDown218_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown218.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar218.Value = CInt(NumericUpDown218.Value * 100)
    End Sub

    ' TrackBar219
    Private Sub TrackBar219_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar219.Scroll
        '*** Set value for NumericUpDown219 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown219.Value = CDec(TrackBar219.Value)
    End Sub
    ' NumericUpDown219
    Private Sub NumericUpDown219_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown219.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar219.Value = CInt(NumericUpDown219.Value)
    End Sub

    ' TrackBar220
    Private Sub TrackBar220_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar220.Scroll
        '*** Set value for NumericUpDown220 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown220.Value = CDec(TrackBar220.Value) / 100
    End Sub
    ' NumericUpDown220
    Private Sub NumericUpDown220_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown220.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar220.Value = CInt(NumericUpDown220.Value * 100)
    End Sub

    ' TrackBar221
    Private Sub TrackBar221_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar221.Scroll
        '*** Set value for NumericUpDown221 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown221.Value = CDec(TrackBar221.Value)
    End Sub
    ' NumericUpDown221
    Private Sub NumericUpDown221_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown221.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar221.Value = CInt(NumericUpDown221.Value)
    End Sub

    ' TrackBar222
    Private Sub TrackBar222_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar222.Scroll
        '*** Set value for NumericUpDown222 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown222.Value = CDec(TrackBar222.Value) / 10
    End Sub
    ' NumericUpDown222
    Private Sub NumericUpDown222_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown222.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar222.Value = CInt(NumericUpDown222.Value * 10)
    End Sub

    ' TrackBar223
    Private Sub TrackBar223_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar223.Scroll
        '*** Set value for NumericUpDown223 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown223.Value = CDec(TrackBar223.Value) / 100
    End Sub
    ' NumericUpDown223
    Private Sub NumericUpDown223_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown223.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar223.Value = CInt(NumericUpDown223.Value * 100)
    End Sub

    ' TrackBar224
    Private Sub TrackBar224_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar224.Scroll
        '*** Set value for NumericUpDown224 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown224.Value = CDec(TrackBar224.Value)
    End Sub
    ' NumericUpDown224
    Private Sub NumericUpDown224_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown224.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar224.Value = CInt(NumericUpDown224.Value)
    End Sub

    ' TrackBar225
    Private Sub TrackBar225_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar225.Scroll
        '*** Set value for NumericUpDown225 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown225.Value = CDec(TrackBar225.Value) / 100
    End Sub
    ' NumericUpDown225
    Private Sub NumericUpDown225_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown225.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar225.Value = CInt(NumericUpDown225.Value * 100)
    End Sub

    ' TrackBar246
    Private Sub TrackBar246_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar246.Scroll
        '*** Set value for NumericUpDown246 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown246.Value = CDec(TrackBar246.Value)
    End Sub
    ' NumericUpDown246
    Private Sub NumericUpDown246_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown246.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar246.Value = Convert.ToInt32(NumericUpDown246.Value)
    End Sub

    ' TrackBar247
    Private Sub TrackBar247_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar247.Scroll
        '*** Set value for NumericUpDown247 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown247.Value = CDec(TrackBar247.Value) / 100
    End Sub
    ' NumericUpDown247
    Private Sub NumericUpDown247_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown247.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar247.Value = CInt(NumericUpDown247.Value * 100)
    End Sub


    ' NumericUpDown20
    Private Sub NumericUpDown20_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown20.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar20.Value = CInt(NumericUpDown20.Value * 100)
    End Sub
    ' TrackBar20
    Private Sub TrackBar20_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar20.Scroll
        '*** Set value for NumericUpDown20 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown20.Value = CDec(TrackBar20.Value) / 100

    End Sub

    ' NumericUpDown18
    Private Sub NumericUpDown18_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown18.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar18.Value = CInt(NumericUpDown18.Value * 100)
    End Sub
    ' TrackBar18
    Private Sub TrackBar18_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar18.Scroll
        '*** Set value for NumericUpDown18 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown18.Value = CDec(TrackBar18.Value) / 100
    End Sub

    ' NumericUpDown21
    Private Sub NumericUpDown21_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown21.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar21.Value = CInt(NumericUpDown21.Value)
    End Sub
    ' TrackBar21
    Private Sub TrackBar21_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar21.Scroll
        '*** Set value for NumericUpDown21 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown21.Value = CDec(TrackBar21.Value)
    End Sub

    ' NumericUpDown19
    Private Sub NumericUpDown19_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown19.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar19.Value = CInt(NumericUpDown19.Value * 100)
    End Sub
    ' TrackBar19
    Private Sub TrackBar19_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar19.Scroll
        '*** Set value for NumericUpDown19 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown19.Value = CDec(TrackBar19.Value) / 100
    End Sub

    ' NumericUpDown25
    Private Sub NumericUpDown25_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown25.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar25.Value = CInt(NumericUpDown25.Value * 100)
    End Sub
    ' TrackBar25
    Private Sub TrackBar25_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar25.Scroll
        '*** Set value for NumericUpDown25 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown25.Value = CDec(TrackBar25.Value) / 100
    End Sub

    ' NumericUpDown23
    Private Sub NumericUpDown23_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown23.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar23.Value = CInt(NumericUpDown23.Value * 100)
    End Sub
    ' TrackBar23
    Private Sub TrackBar23_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar23.Scroll
        '*** Set value for NumericUpDown23 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown23.Value = CDec(TrackBar23.Value) / 100
    End Sub

    ' NumericUpDown22
    Private Sub NumericUpDown22_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown22.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar22.Value = CInt(NumericUpDown22.Value)
    End Sub
    ' TrackBar22
    Private Sub TrackBar22_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar22.Scroll
        '*** Set value for NumericUpDown22 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown22.Value = CDec(TrackBar22.Value)
    End Sub

    ' NumericUpDown24
    Private Sub NumericUpDown24_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown24.ValueChanged
        '*** Set value for Trackbar on the same tabpage, synch trackbar with numericupdown ***
        If AllEvntEnb Then TrackBar24.Value = CInt(NumericUpDown24.Value * 100)
    End Sub
    ' TrackBar24
    Private Sub TrackBar24_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar24.Scroll
        '*** Set value for NumericUpDown24 on the same tabpage , synch numericupdown with trackbar***
        NumericUpDown24.Value = CDec(TrackBar24.Value) / 100
    End Sub

    ''' <summary>
    ''' Handles the phase overcurrent function selector for group 1. It switches the group 1
    ''' settings on or off from the chosen index, then copies the same index to ComboBox83. Only the
    ''' index is copied, not the item text, so both selectors must list their choices in the same
    ''' order.
    ''' </summary>
    Private Sub CmbBx_PF_PhsOvCurr_Fnc_A_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndexChanged
        ' Any exception in the body ends the handler with no message and no rethrow. The steps
        ' after the failing one are skipped, and the steps before it stay applied.
        Try
            ' The -1 start is overwritten on the next line. SelectedIndex itself yields -1 when no
            ' item is chosen, and that -1 is passed on unchanged.
            Dim ci6 As Integer = -1
            ci6 = CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex()
            ' This runs before the mirror. A failure while copying the index to ComboBox83
            ' therefore neither undoes nor skips the enable or disable step for the group.
            ChngEnableCompPhsOvCurr_GrpBx1(ci6)
            ' Setting ComboBox83.SelectedIndex raises ComboBox83's own SelectedIndexChanged
            ' whenever the index differs from its current one, so any handler on it runs inside
            ' this one. An index of -1 clears ComboBox83's selection. An index at or past
            ' ComboBox83's item count throws, and that throw lands in the Catch below after the
            ' group box has already been switched.
            ComboBox83.SelectedIndex() = CmbBx_PF_PhsOvCurr_Fnc_A.SelectedIndex()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/CmbBx_PF_PhsOvCurr_Fnc_A_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the phase overcurrent function selector for group 2. It follows the same order as
    ''' the group 1 handler: enable or disable first, then mirror. The index goes to ComboBox86,
    ''' whose item order must match ComboBox4's.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' A failure here is absorbed silently, like the other selector handlers in this region.
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox4.SelectedIndex()
            ' This is done before the mirror, so a throw from setting ComboBox86 leaves the group
            ' 2 settings already switched.
            ChngEnableCompPhsOvCurr_GrpBx2(ci6)
            ' Setting ComboBox86 raises its SelectedIndexChanged only when the value actually
            ' changes. An index past ComboBox86's item count throws into the Catch below.
            ComboBox86.SelectedIndex() = ComboBox4.SelectedIndex()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox4_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the phase overcurrent function selector for group 3. It enables or disables that
    ''' group's settings, then copies the index to ComboBox89. The two lists must have the same
    ''' length and order for the copied index to mean the same choice.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox7.SelectedIndex()
            ' This runs first, so the group state follows ComboBox7 even if the mirror below
            ' fails.
            ChngEnableCompPhsOvCurr_GrpBx3(ci6)
            ' Copying -1 clears ComboBox89. Copying an index it does not have throws, leaving
            ' ComboBox7 and ComboBox89 out of step.
            ComboBox89.SelectedIndex() = ComboBox7.SelectedIndex()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox7_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the phase overcurrent function selector for group 4. It enables or disables that
    ''' group's settings from ComboBox8, then copies the index to ComboBox92. Both lists must share
    ''' item order.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox8.SelectedIndex()
            ' Because this call comes before the mirror, a failure while setting ComboBox92 does
            ' not stop group 4 from being switched.
            ChngEnableCompPhsOvCurr_GrpBx4(ci6)
            ' ComboBox92's own SelectedIndexChanged runs from inside this line whenever the index
            ' differs from what it already holds.
            ComboBox92.SelectedIndex() = ComboBox8.SelectedIndex()
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox8_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' While ComboBox32 is hidden, negative-sequence group 1 is driven as if index 0 were chosen,
    ''' whatever ComboBox32 holds. When it is shown again, the selection it still holds is
    ''' reapplied, so a hide and show cycle does not lose the user's choice.
    ''' </summary>
    Private Sub ComboBox32_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox32.VisibleChanged
        Try
            ' Visible reads False also while a containing control, such as a tab page, is hidden.
            ' VisibleChanged is raised for those parent changes too, so this branch can run
            ' without ComboBox32 itself being hidden.
            If ComboBox32.Visible = False Then
                ' The fixed 0 ties the hidden state to the first list entry, so reordering
                ' ComboBox32's items changes what hiding it does.
                ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(0)
            Else
                ' This may pass -1 if nothing is selected when the control becomes visible, the
                ' same as a cleared selection in ComboBox32_SelectedIndexChanged.
                ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(ComboBox32.SelectedIndex())
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox32_VisibleChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the negative-sequence function selector for group 1. Unlike the phase overcurrent
    ''' selectors, it copies its index to no other selector. The same enable method is also called
    ''' from ComboBox32_VisibleChanged, so both paths rely on the same meaning for each index.
    ''' </summary>
    Private Sub ComboBox32_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox32.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox32.SelectedIndex()
            ' When a selection change happens while ComboBox32 is hidden, the real index is
            ' applied here even though the hidden path uses 0.
            ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(ci6)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox33_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the negative-sequence function selector for group 2. It passes the chosen index,
    ''' including -1 for no selection, to the group 2 enable method and copies it to no other
    ''' selector.
    ''' </summary>
    Private Sub ComboBox35_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox35.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox35.SelectedIndex()
            ' An exception thrown here, in the enable method, is absorbed by the Catch below. In
            ' that case the group 2 settings may be only partly switched.
            ChngEnableCompNegSeqOvCurr_GrpBx2_Fnc(ci6)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox35_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the broken-conductor function selector for group 1. It only switches that group's
    ''' settings from the chosen index and mirrors nothing.
    ''' </summary>
    Private Sub ComboBox49_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox49.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox49.SelectedIndex()
            ' A -1 from a cleared selection reaches this call unchanged.
            ChngEnableCompBrokenCond_GrpBx1(ci6)

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox49_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the earth-fault function selector for group 1. The chosen index, or -1 when none is
    ''' chosen, goes straight to the group 1 enable method. No other selector is updated.
    ''' </summary>
    Private Sub ComboBox53_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox53.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox53.SelectedIndex()
            ' A throw from this call is absorbed by the Catch below, with no message shown.
            ChngEnableCompEarthFault_GrpBx1(ci6)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox53_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the earth-fault function selector for group 2. It mirrors the group 1 handler but
    ''' drives the group 2 enable method, and no other selector is updated.
    ''' </summary>
    Private Sub ComboBox55_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox55.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox55.SelectedIndex()
            ' A -1 from a cleared ComboBox55 selection is passed here as is.
            ChngEnableCompEarthFault_GrpBx2(ci6)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox55_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles the cold-load selector for set A, group 1. The index is passed to the _Sta enable
    ''' method, not to a _Fnc one, and is copied to no other selector.
    ''' </summary>
    Private Sub ComboBox74_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox74.SelectedIndexChanged
        Try
            Dim ci6 As Integer = -1
            ci6 = ComboBox74.SelectedIndex()
            ' Any exception from this call is swallowed by the Catch below, so the cold-load
            ' controls keep whatever state they reached before the throw.
            ChngEnableCompColdLoadA_GrpBx1_Sta(ci6)
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox74_SelectedIndexChanged()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
