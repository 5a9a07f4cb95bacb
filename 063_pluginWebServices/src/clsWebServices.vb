Imports System.Web
Imports System.Net.Http
Imports System.Web.Services

Imports System.Web.Services.Protocols


Imports System.Xml.Serialization
