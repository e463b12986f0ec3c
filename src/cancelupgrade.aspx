<%@ Page Language="VB" AutoEventWireup="false" CodeFile="cancelupgrade.aspx.vb" Inherits="upgrades_cancelupgrade" %>
