Imports System.ComponentModel        'For sorting suppliers
Imports System.Web.HttpContext		 ' Object for default browser variables
Imports Microsoft.VisualBasic.FileIO
Imports System.Web
