Imports System.ComponentModel

Namespace My
  ''' <summary>
  ''' Columnas de la tabla actions
  ''' </summary>
  Enum ColsAction
    action
    ''' <summary>
    ''' Esta columna es el resultado de cruzar con la tabla de langs, que si el idioma es inglés en esta columna aparece el valor _en y si es español _es
    ''' </summary>
    choosetext
    ''' <summary>
    ''' El campo lang también aparece en el listado, siendo un strign menor a cinco caractéres (es-ES, eu-ES, en-US, pt-PT). Es uno de los valores posibles 
    ''' de la tabla de langs que permite añadir nuevos campos
    ''' </summary>
    <Description("Castellano es-ES, Euskera eu-ES, Catalán ca-ES, Inglés en-US, Portugues pt-PT")>
    lang
  End Enum

  Enum ColsTemplates
    public_txt
    description
  End Enum

  ''' <summary>
  ''' Columnas de la tabla subjects
  ''' </summary>
  Enum ColsSubject
    subject
    codigo
  End Enum

  Enum ColsLang
    id
    name
    lang
  End Enum

  ''' <summary>
  ''' Columnas de la tabla customers
  ''' </summary>
  Enum ColsCompany
    company

    city
    id
    country
    name
    client_id
    original_id
    item_id
    item_source
  End Enum

  ''' <summary>
  ''' Columnas de la tabla domains
  ''' </summary>
  Enum ColsDomain
    id
    source
    domain
    name
    provider_id
    custom_1
    source_url
    source_ip
    price
    state
    client_id
    status
    price_buy
    currency_buy
    price_sell
    currency_sell
    multi_db_name
    transfer_date
    last_check
    last_update
  End Enum
  ''' <summary>
  ''' Columnas de la tabla tasks
  ''' </summary>
  Enum ColsTask
    type
    domain
    date_start
    date_end
    api_request
    api_response
    dpm_request
    dpm_response
    result
    time
    priority
    client_id
    provider_id
    status
    completed
    price_buy
    currency_buy
    price_sell
    currency_sell

  End Enum

  Enum ColsTech
    tech
    full_name
    length_high
    length_low
    roid
    country_code
    group_id
  End Enum


  Enum ColsLogin
    name
    valor
  End Enum

  Enum ColsTrad
    txt
    db   'Despois faise dropable
    file  'Despois faise dropable
    user  'Despois faise dropable
    trad_nl
    trad_en
    trad_es
    trad_eu
    trad_ca
    trad_pt
    trad_de
    trad_fr
    geo
  End Enum

  '''<summary>
  ''' Columnas de la tabla customers
  ''' </summary>
  Enum ColsCustomer
    id
    lang
    source
    mail_email
    mail_billing_email
    name
    company
    trade_name
    city
    country
    is_active
    servicio
    ip_aceptada
    source_url
    source_ip

    original_id
    item_id
    item_source

  End Enum

  Enum ColsFacturDet
    estado
    id
    fecha
    moneda
    tipo_pago
    tipo_cliente
    facturacion
    telefono
    email
    texto
    texto_pdf
    precio
    cantidad
    total
    base
    iva
    total_iva
    pvp
    iva_incluido
    cliente_id
    descuento
    iva_percent
    facturacion_id
    front_productos_id
    familia
    subfamilia
    subsubfamilia
    texto_ingles
    meses_cant
  End Enum
End Namespace
